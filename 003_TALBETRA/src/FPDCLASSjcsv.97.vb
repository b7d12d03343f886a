' Exports one year's rows of the JISY091 table for a single prefecture code as a Shift JIS CSV
' file at pPATH. It builds one SELECT, writes a quoted header line, then turns each returned row
' into one CSV line: a year label, a zero-padded insurer number, the insurer name looked up in
' 保険者マスタ, and the J columns in a fixed order. g選択 decides whether one insurer number or every
' insurer flagged SEL=1 in 保険者マスタ is exported. When no data row is written, the file is deleted.
' Otherwise the row count is added to the shared JISCNT total. The SELECT list, the header names
' and the per-row fields are three separate lists that must stay in the same order.
Option Strict Off
Imports System.Web
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjcsv
    ' 保険者マスタ用
    Public Function JY0801CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it; if ExecuteSql2 throws, it stays Nothing.
        Dim sqldr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wstr As String = ""
        ' True only while the StreamWriter is open and not yet closed on the normal path, so
        ' Finally closes the writer only after an exception.
        Dim AppendFlg As Boolean = False
        ' Counts data rows written. Finally uses it both to decide whether to delete the output
        ' file and to add to JISCNT.
        Dim cnt As Integer = 0

        ' Each column gets a tb1_ alias, and the reader is indexed by these aliases below. A
        ' column added here also needs a header name and a row field in the same position, or the
        ' CSV columns will shift.
        sqlstr = "SELECT "
        sqlstr &= " tb1.TCD As tb1_TCD"
        sqlstr &= ",tb1.NENDO As tb1_NENDO"
        sqlstr &= ",tb1.HCD As tb1_HCD"
        sqlstr &= ",tb1.J0001 As tb1_J0001"
        sqlstr &= ",tb1.J0011 As tb1_J0011"
        sqlstr &= ",tb1.J0012 As tb1_J0012"
        sqlstr &= ",tb1.J0013 As tb1_J0013"
        sqlstr &= ",tb1.J0015 As tb1_J0015"
        sqlstr &= ",tb1.J0016 As tb1_J0016"
        sqlstr &= ",tb1.J0017 As tb1_J0017"
        sqlstr &= ",tb1.J0018 As tb1_J0018"
        sqlstr &= ",tb1.J0019 As tb1_J0019"
        sqlstr &= ",tb1.J0021 As tb1_J0021"
        sqlstr &= ",tb1.J0022 As tb1_J0022"
        sqlstr &= ",tb1.J0023 As tb1_J0023"
        sqlstr &= ",tb1.J0025 As tb1_J0025"
        sqlstr &= ",tb1.J0026 As tb1_J0026"
        sqlstr &= ",tb1.J0027 As tb1_J0027"
        sqlstr &= ",tb1.J0028 As tb1_J0028"
        sqlstr &= ",tb1.J0029 As tb1_J0029"
        sqlstr &= ",tb1.J0031 As tb1_J0031"
        sqlstr &= ",tb1.J0032 As tb1_J0032"
        sqlstr &= ",tb1.J0033 As tb1_J0033"
        sqlstr &= ",tb1.J0035 As tb1_J0035"
        sqlstr &= ",tb1.J0036 As tb1_J0036"
        sqlstr &= ",tb1.J0037 As tb1_J0037"
        sqlstr &= ",tb1.J0038 As tb1_J0038"
        sqlstr &= ",tb1.J0039 As tb1_J0039"
        sqlstr &= ",tb1.J0041 As tb1_J0041"
        sqlstr &= ",tb1.J0042 As tb1_J0042"
        sqlstr &= ",tb1.J0043 As tb1_J0043"
        sqlstr &= ",tb1.J0045 As tb1_J0045"
        sqlstr &= ",tb1.J0046 As tb1_J0046"
        sqlstr &= ",tb1.J0047 As tb1_J0047"
        sqlstr &= ",tb1.J0048 As tb1_J0048"
        sqlstr &= ",tb1.J0049 As tb1_J0049"
        sqlstr &= ",tb1.J0051 As tb1_J0051"
        sqlstr &= ",tb1.J0052 As tb1_J0052"
        sqlstr &= ",tb1.J0053 As tb1_J0053"
        sqlstr &= ",tb1.J0055 As tb1_J0055"
        sqlstr &= ",tb1.J0056 As tb1_J0056"
        sqlstr &= ",tb1.J0057 As tb1_J0057"
        sqlstr &= ",tb1.J0058 As tb1_J0058"
        sqlstr &= ",tb1.J0059 As tb1_J0059"
        sqlstr &= ",tb1.J0061 As tb1_J0061"
        sqlstr &= ",tb1.J0062 As tb1_J0062"
        sqlstr &= ",tb1.J0071 As tb1_J0071"
        sqlstr &= ",tb1.J0072 As tb1_J0072"
        sqlstr &= ",tb1.J0073 As tb1_J0073"
        sqlstr &= ",tb1.J0075 As tb1_J0075"
        sqlstr &= ",tb1.J0076 As tb1_J0076"
        sqlstr &= ",tb1.J0078 As tb1_J0078"
        sqlstr &= ",tb1.J0079 As tb1_J0079"
        sqlstr &= ",tb1.J0081 As tb1_J0081"
        sqlstr &= ",tb1.J0082 As tb1_J0082"
        sqlstr &= ",tb1.J0083 As tb1_J0083"
        sqlstr &= ",tb1.J0085 As tb1_J0085"
        sqlstr &= ",tb1.J0086 As tb1_J0086"
        sqlstr &= ",tb1.J0088 As tb1_J0088"
        sqlstr &= ",tb1.J0089 As tb1_J0089"
        sqlstr &= ",tb1.J0091 As tb1_J0091"
        sqlstr &= ",tb1.J0092 As tb1_J0092"
        sqlstr &= ",tb1.J0093 As tb1_J0093"
        sqlstr &= ",tb1.J0095 As tb1_J0095"
        sqlstr &= ",tb1.J0096 As tb1_J0096"
        sqlstr &= ",tb1.J0098 As tb1_J0098"
        sqlstr &= ",tb1.J0099 As tb1_J0099"
        sqlstr &= ",tb1.J0101 As tb1_J0101"
        sqlstr &= ",tb1.J0102 As tb1_J0102"
        sqlstr &= ",tb1.J0103 As tb1_J0103"
        sqlstr &= ",tb1.J0105 As tb1_J0105"
        sqlstr &= ",tb1.J0106 As tb1_J0106"
        sqlstr &= ",tb1.J0108 As tb1_J0108"
        sqlstr &= ",tb1.J0109 As tb1_J0109"
        sqlstr &= ",tb1.J0111 As tb1_J0111"
        sqlstr &= ",tb1.J0112 As tb1_J0112"
        sqlstr &= ",tb1.J0113 As tb1_J0113"
        sqlstr &= ",tb1.J0115 As tb1_J0115"
        sqlstr &= ",tb1.J0116 As tb1_J0116"
        sqlstr &= ",tb1.J0118 As tb1_J0118"
        sqlstr &= ",tb1.J0119 As tb1_J0119"
        sqlstr &= ",tb1.J0121 As tb1_J0121"
        sqlstr &= ",tb1.J0122 As tb1_J0122"
        sqlstr &= ",tb1.J0131 As tb1_J0131"
        sqlstr &= ",tb1.J0132 As tb1_J0132"
        sqlstr &= ",tb1.J0133 As tb1_J0133"
        sqlstr &= ",tb1.J0135 As tb1_J0135"
        sqlstr &= ",tb1.J0136 As tb1_J0136"
        sqlstr &= ",tb1.J0137 As tb1_J0137"
        sqlstr &= ",tb1.J0138 As tb1_J0138"
        sqlstr &= ",tb1.J0139 As tb1_J0139"
        sqlstr &= ",tb1.J0141 As tb1_J0141"
        sqlstr &= ",tb1.J0142 As tb1_J0142"
        sqlstr &= ",tb1.J0143 As tb1_J0143"
        sqlstr &= ",tb1.J0145 As tb1_J0145"
        sqlstr &= ",tb1.J0146 As tb1_J0146"
        sqlstr &= ",tb1.J0147 As tb1_J0147"
        sqlstr &= ",tb1.J0148 As tb1_J0148"
        sqlstr &= ",tb1.J0149 As tb1_J0149"
        sqlstr &= ",tb1.J0151 As tb1_J0151"
        sqlstr &= ",tb1.J0152 As tb1_J0152"
        sqlstr &= ",tb1.J0161 As tb1_J0161"
        sqlstr &= ",tb1.J0162 As tb1_J0162"
        sqlstr &= ",tb1.J0163 As tb1_J0163"
        sqlstr &= ",tb1.J0165 As tb1_J0165"
        sqlstr &= ",tb1.J0166 As tb1_J0166"
        sqlstr &= ",tb1.J0167 As tb1_J0167"
        sqlstr &= ",tb1.J0168 As tb1_J0168"
        sqlstr &= ",tb1.J0169 As tb1_J0169"
        sqlstr &= ",tb1.J0171 As tb1_J0171"
        sqlstr &= ",tb1.J0172 As tb1_J0172"
        sqlstr &= ",tb1.J0173 As tb1_J0173"
        sqlstr &= ",tb1.J0175 As tb1_J0175"
        sqlstr &= ",tb1.J0176 As tb1_J0176"
        sqlstr &= ",tb1.J0177 As tb1_J0177"
        sqlstr &= ",tb1.J0178 As tb1_J0178"
        sqlstr &= ",tb1.J0179 As tb1_J0179"
        sqlstr &= ",tb1.J0181 As tb1_J0181"
        sqlstr &= ",tb1.J0182 As tb1_J0182"
        sqlstr &= ",tb1.J0191 As tb1_J0191"
        sqlstr &= ",tb1.J0192 As tb1_J0192"
        sqlstr &= ",tb1.J0193 As tb1_J0193"
        ' TCD is selected only to feed the insurer-name lookup for each row. It is never written
        ' as a CSV column.
        sqlstr &= " from JISY091 As tb1 "
        ' The year is quoted text with embedded single quotes doubled, while the prefecture and
        ' insurer numbers go through Val and are inserted as bare numbers. g選択 is inserted as a
        ' literal, so g選択=0 yields "0=0 or ... 0=1", which keeps only the given insurer number.
        ' g選択=1 keeps every insurer whose 保険者マスタ row has SEL=1. Any other value matches neither
        ' branch, so no rows are returned and the file is deleted. AND binds tighter than OR, so
        ' the two branches group correctly inside the double parentheses, and the 300–887 range
        ' applies to both.
        sqlstr &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
            "  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
            "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0" &
            " or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 "
        ' Rows come out by year, then by insurer number, and the CSV lines keep that order because
        ' they are written as they are read.
        sqlstr &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function only ever sets True, at LBLEND, and any failure inside the Try leaves by a
        ' rethrown exception. So a caller gets True even when no rows matched and the file was
        ' removed.
        JY0801CV = False
        '        JYL0901のレイアウトを見て ヘッダーを設定 ()()()() ここから

        ' エンコーディング取得（Shift JIS）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ストリーム作成（上書き、Shift JIS）
        Dim fst As New System.IO.StreamWriter(pPATH, False, enc)
        ' Code page 932 is Shift JIS. False in the constructor truncates an existing file at
        ' pPATH. Opening the writer happens before the Try, so an error there escapes without the
        ' JY0801CV prefix and without the Finally cleanup.
        AppendFlg = True


        Try
            ' Built in one pass and written once, so the header is a single line of
            ' comma-separated, double-quoted names.
            Dim strLine As String = ""

            ' The first three header names label the computed year, insurer-number and
            ' insurer-name fields. These have no matching column names in the SELECT list.
            strLine &= """" & "年度" & """"
            strLine &= "," & """" & "保険者番号" & """"
            strLine &= "," & """" & "保険者名" & """"

            ' These names repeat the SELECT aliases without the tb1_ prefix and in the same order,
            ' so header position n lines up with row field n.
            strLine &= "," & """" & "J0001" & """"
            strLine &= "," & """" & "J0011" & """"
            strLine &= "," & """" & "J0012" & """"
            strLine &= "," & """" & "J0013" & """"
            strLine &= "," & """" & "J0015" & """"
            strLine &= "," & """" & "J0016" & """"
            strLine &= "," & """" & "J0017" & """"
            strLine &= "," & """" & "J0018" & """"
            strLine &= "," & """" & "J0019" & """"
            strLine &= "," & """" & "J0021" & """"
            strLine &= "," & """" & "J0022" & """"
            strLine &= "," & """" & "J0023" & """"
            strLine &= "," & """" & "J0025" & """"
            strLine &= "," & """" & "J0026" & """"
            strLine &= "," & """" & "J0027" & """"
            strLine &= "," & """" & "J0028" & """"
            strLine &= "," & """" & "J0029" & """"
            strLine &= "," & """" & "J0031" & """"
            strLine &= "," & """" & "J0032" & """"
            strLine &= "," & """" & "J0033" & """"
            strLine &= "," & """" & "J0035" & """"
            strLine &= "," & """" & "J0036" & """"
            strLine &= "," & """" & "J0037" & """"
            strLine &= "," & """" & "J0038" & """"
            strLine &= "," & """" & "J0039" & """"
            strLine &= "," & """" & "J0041" & """"
            strLine &= "," & """" & "J0042" & """"
            strLine &= "," & """" & "J0043" & """"
            strLine &= "," & """" & "J0045" & """"
            strLine &= "," & """" & "J0046" & """"
            strLine &= "," & """" & "J0047" & """"
            strLine &= "," & """" & "J0048" & """"
            strLine &= "," & """" & "J0049" & """"
            strLine &= "," & """" & "J0051" & """"
            strLine &= "," & """" & "J0052" & """"
            strLine &= "," & """" & "J0053" & """"
            strLine &= "," & """" & "J0055" & """"
            strLine &= "," & """" & "J0056" & """"
            strLine &= "," & """" & "J0057" & """"
            strLine &= "," & """" & "J0058" & """"
            strLine &= "," & """" & "J0059" & """"
            strLine &= "," & """" & "J0061" & """"
            strLine &= "," & """" & "J0062" & """"
            strLine &= "," & """" & "J0071" & """"
            strLine &= "," & """" & "J0072" & """"
            strLine &= "," & """" & "J0073" & """"
            strLine &= "," & """" & "J0075" & """"
            strLine &= "," & """" & "J0076" & """"
            strLine &= "," & """" & "J0078" & """"
            strLine &= "," & """" & "J0079" & """"
            strLine &= "," & """" & "J0081" & """"
            strLine &= "," & """" & "J0082" & """"
            strLine &= "," & """" & "J0083" & """"
            strLine &= "," & """" & "J0085" & """"
            strLine &= "," & """" & "J0086" & """"
            strLine &= "," & """" & "J0088" & """"
            strLine &= "," & """" & "J0089" & """"
            strLine &= "," & """" & "J0091" & """"
            strLine &= "," & """" & "J0092" & """"
            strLine &= "," & """" & "J0093" & """"
            strLine &= "," & """" & "J0095" & """"
            strLine &= "," & """" & "J0096" & """"
            strLine &= "," & """" & "J0098" & """"
            strLine &= "," & """" & "J0099" & """"
            strLine &= "," & """" & "J0101" & """"
            strLine &= "," & """" & "J0102" & """"
            strLine &= "," & """" & "J0103" & """"
            strLine &= "," & """" & "J0105" & """"
            strLine &= "," & """" & "J0106" & """"
            strLine &= "," & """" & "J0108" & """"
            strLine &= "," & """" & "J0109" & """"
            strLine &= "," & """" & "J0111" & """"
            strLine &= "," & """" & "J0112" & """"
            strLine &= "," & """" & "J0113" & """"
            strLine &= "," & """" & "J0115" & """"
            strLine &= "," & """" & "J0116" & """"
            strLine &= "," & """" & "J0118" & """"
            strLine &= "," & """" & "J0119" & """"
            strLine &= "," & """" & "J0121" & """"
            strLine &= "," & """" & "J0122" & """"
            strLine &= "," & """" & "J0131" & """"
            strLine &= "," & """" & "J0132" & """"
            strLine &= "," & """" & "J0133" & """"
            strLine &= "," & """" & "J0135" & """"
            strLine &= "," & """" & "J0136" & """"
            strLine &= "," & """" & "J0137" & """"
            strLine &= "," & """" & "J0138" & """"
            strLine &= "," & """" & "J0139" & """"
            strLine &= "," & """" & "J0141" & """"
            strLine &= "," & """" & "J0142" & """"
            strLine &= "," & """" & "J0143" & """"
            strLine &= "," & """" & "J0145" & """"
            strLine &= "," & """" & "J0146" & """"
            strLine &= "," & """" & "J0147" & """"
            strLine &= "," & """" & "J0148" & """"
            strLine &= "," & """" & "J0149" & """"
            strLine &= "," & """" & "J0151" & """"
            strLine &= "," & """" & "J0152" & """"
            strLine &= "," & """" & "J0161" & """"
            strLine &= "," & """" & "J0162" & """"
            strLine &= "," & """" & "J0163" & """"
            strLine &= "," & """" & "J0165" & """"
            strLine &= "," & """" & "J0166" & """"
            strLine &= "," & """" & "J0167" & """"
            strLine &= "," & """" & "J0168" & """"
            strLine &= "," & """" & "J0169" & """"
            strLine &= "," & """" & "J0171" & """"
            strLine &= "," & """" & "J0172" & """"
            strLine &= "," & """" & "J0173" & """"
            strLine &= "," & """" & "J0175" & """"
            strLine &= "," & """" & "J0176" & """"
            strLine &= "," & """" & "J0177" & """"
            strLine &= "," & """" & "J0178" & """"
            strLine &= "," & """" & "J0179" & """"
            strLine &= "," & """" & "J0181" & """"
            strLine &= "," & """" & "J0182" & """"
            strLine &= "," & """" & "J0191" & """"
            strLine &= "," & """" & "J0192" & """"
            strLine &= "," & """" & "J0193" & """"

            ' The header is written before the query runs, so even an empty result leaves a file
            ' with a header line. Finally removes it when cnt is still 0.
            fst.WriteLine(strLine)
            ' -1 is passed through to DBJ.ExecuteSql2 unchanged. The resulting reader is read
            ' forward once in the loop below.
            sqldr = DBJ.ExecuteSql2(sqlstr, -1)
            ' With no rows, the loop is skipped, cnt stays 0, and the header-only file is deleted
            ' in Finally.
            If sqldr.HasRows Then
                '                JYL0901のレイアウトを見て ヘッダーを設定 ()()()() ここまで

                Do While sqldr.Read

                    'JYL0901のレイアウトを見て01・・・とフィールドを設定する ()()()() ここから
                    wstr = ""
                    ' The year is converted by GetWareki2 using the "ggJJ年度" pattern and written
                    ' as a quoted field.
                    wstr &= """" & GetWareki2(sqldr("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val then the "000" format writes the insurer number with at least three
                    ' digits. For example, 305 becomes "305"; the 300–887 filter keeps every value
                    ' at three digits.
                    wstr &= "," & Val(sqldr("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition: once to test for a name and
                    ' once to write it. A found name is quoted with embedded double quotes
                    ' doubled, e.g. AB"C becomes "AB""C". An empty result leaves the field empty
                    ' and unquoted, so the column count stays the same.
                    wstr &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & sqldr("tb1_TCD") & " AND " & "HCD" & "=" & sqldr("tb1_HCD")) <> "",
                                """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & sqldr("tb1_TCD") & " AND " & "HCD" & "=" & sqldr("tb1_HCD")), """", """""") & """", "")

                    ' Fix truncates toward zero after scaling by 10^8, which cuts the value to
                    ' eight decimals without rounding. For example, 1.234567891 → 123456789.1 →
                    ' 123456789 → 1.23456789, written as "1.23456789", and 2.5 is padded to
                    ' "2.50000000".
                    wstr &= "," & (Fix(Decimal.Parse(CStr(sqldr("tb1_J0001"))) * 100000000D) / 100000000D).ToString("0.00000000")


                    ' The remaining J columns are appended as the reader returns them, with no
                    ' quoting or formatting. Any formatting these values need must come from the
                    ' database side.
                    wstr &= "," & sqldr("tb1_J0011")
                    wstr &= "," & sqldr("tb1_J0012")
                    wstr &= "," & sqldr("tb1_J0013")
                    wstr &= "," & sqldr("tb1_J0015")
                    wstr &= "," & sqldr("tb1_J0016")
                    wstr &= "," & sqldr("tb1_J0017")
                    wstr &= "," & sqldr("tb1_J0018")
                    wstr &= "," & sqldr("tb1_J0019")
                    wstr &= "," & sqldr("tb1_J0021")
                    wstr &= "," & sqldr("tb1_J0022")
                    wstr &= "," & sqldr("tb1_J0023")
                    wstr &= "," & sqldr("tb1_J0025")
                    wstr &= "," & sqldr("tb1_J0026")
                    wstr &= "," & sqldr("tb1_J0027")
                    wstr &= "," & sqldr("tb1_J0028")
                    wstr &= "," & sqldr("tb1_J0029")
                    wstr &= "," & sqldr("tb1_J0031")
                    wstr &= "," & sqldr("tb1_J0032")
                    wstr &= "," & sqldr("tb1_J0033")
                    wstr &= "," & sqldr("tb1_J0035")
                    wstr &= "," & sqldr("tb1_J0036")
                    wstr &= "," & sqldr("tb1_J0037")
                    wstr &= "," & sqldr("tb1_J0038")
                    wstr &= "," & sqldr("tb1_J0039")
                    wstr &= "," & sqldr("tb1_J0041")
                    wstr &= "," & sqldr("tb1_J0042")
                    wstr &= "," & sqldr("tb1_J0043")
                    wstr &= "," & sqldr("tb1_J0045")
                    wstr &= "," & sqldr("tb1_J0046")
                    wstr &= "," & sqldr("tb1_J0047")
                    wstr &= "," & sqldr("tb1_J0048")
                    wstr &= "," & sqldr("tb1_J0049")
                    wstr &= "," & sqldr("tb1_J0051")
                    wstr &= "," & sqldr("tb1_J0052")
                    wstr &= "," & sqldr("tb1_J0053")
                    wstr &= "," & sqldr("tb1_J0055")
                    wstr &= "," & sqldr("tb1_J0056")
                    wstr &= "," & sqldr("tb1_J0057")
                    wstr &= "," & sqldr("tb1_J0058")
                    wstr &= "," & sqldr("tb1_J0059")
                    wstr &= "," & sqldr("tb1_J0061")
                    wstr &= "," & sqldr("tb1_J0062")
                    wstr &= "," & sqldr("tb1_J0071")
                    wstr &= "," & sqldr("tb1_J0072")
                    wstr &= "," & sqldr("tb1_J0073")
                    wstr &= "," & sqldr("tb1_J0075")
                    wstr &= "," & sqldr("tb1_J0076")
                    wstr &= "," & sqldr("tb1_J0078")
                    wstr &= "," & sqldr("tb1_J0079")
                    wstr &= "," & sqldr("tb1_J0081")
                    wstr &= "," & sqldr("tb1_J0082")
                    wstr &= "," & sqldr("tb1_J0083")
                    wstr &= "," & sqldr("tb1_J0085")
                    wstr &= "," & sqldr("tb1_J0086")
                    wstr &= "," & sqldr("tb1_J0088")
                    wstr &= "," & sqldr("tb1_J0089")
                    wstr &= "," & sqldr("tb1_J0091")
                    wstr &= "," & sqldr("tb1_J0092")
                    wstr &= "," & sqldr("tb1_J0093")
                    wstr &= "," & sqldr("tb1_J0095")
                    wstr &= "," & sqldr("tb1_J0096")
                    wstr &= "," & sqldr("tb1_J0098")
                    wstr &= "," & sqldr("tb1_J0099")
                    wstr &= "," & sqldr("tb1_J0101")
                    wstr &= "," & sqldr("tb1_J0102")
                    wstr &= "," & sqldr("tb1_J0103")
                    wstr &= "," & sqldr("tb1_J0105")
                    wstr &= "," & sqldr("tb1_J0106")
                    wstr &= "," & sqldr("tb1_J0108")
                    wstr &= "," & sqldr("tb1_J0109")
                    wstr &= "," & sqldr("tb1_J0111")
                    wstr &= "," & sqldr("tb1_J0112")
                    wstr &= "," & sqldr("tb1_J0113")
                    wstr &= "," & sqldr("tb1_J0115")
                    wstr &= "," & sqldr("tb1_J0116")
                    wstr &= "," & sqldr("tb1_J0118")
                    wstr &= "," & sqldr("tb1_J0119")
                    wstr &= "," & sqldr("tb1_J0121")
                    wstr &= "," & sqldr("tb1_J0122")
                    wstr &= "," & sqldr("tb1_J0131")
                    wstr &= "," & sqldr("tb1_J0132")
                    wstr &= "," & sqldr("tb1_J0133")
                    wstr &= "," & sqldr("tb1_J0135")
                    wstr &= "," & sqldr("tb1_J0136")
                    wstr &= "," & sqldr("tb1_J0137")
                    wstr &= "," & sqldr("tb1_J0138")
                    wstr &= "," & sqldr("tb1_J0139")
                    wstr &= "," & sqldr("tb1_J0141")
                    wstr &= "," & sqldr("tb1_J0142")
                    wstr &= "," & sqldr("tb1_J0143")
                    wstr &= "," & sqldr("tb1_J0145")
                    wstr &= "," & sqldr("tb1_J0146")
                    wstr &= "," & sqldr("tb1_J0147")
                    wstr &= "," & sqldr("tb1_J0148")
                    wstr &= "," & sqldr("tb1_J0149")
                    wstr &= "," & sqldr("tb1_J0151")
                    wstr &= "," & sqldr("tb1_J0152")
                    wstr &= "," & sqldr("tb1_J0161")
                    wstr &= "," & sqldr("tb1_J0162")
                    wstr &= "," & sqldr("tb1_J0163")
                    wstr &= "," & sqldr("tb1_J0165")
                    wstr &= "," & sqldr("tb1_J0166")
                    wstr &= "," & sqldr("tb1_J0167")
                    wstr &= "," & sqldr("tb1_J0168")
                    wstr &= "," & sqldr("tb1_J0169")
                    wstr &= "," & sqldr("tb1_J0171")
                    wstr &= "," & sqldr("tb1_J0172")
                    wstr &= "," & sqldr("tb1_J0173")
                    wstr &= "," & sqldr("tb1_J0175")
                    wstr &= "," & sqldr("tb1_J0176")
                    wstr &= "," & sqldr("tb1_J0177")
                    wstr &= "," & sqldr("tb1_J0178")
                    wstr &= "," & sqldr("tb1_J0179")
                    wstr &= "," & sqldr("tb1_J0181")
                    wstr &= "," & sqldr("tb1_J0182")
                    wstr &= "," & sqldr("tb1_J0191")
                    wstr &= "," & sqldr("tb1_J0192")
                    ' The last column gets the same eight-decimal truncation as J0001. It is the
                    ' only other field formatted this way.
                    wstr &= "," & (Fix(Decimal.Parse(CStr(sqldr("tb1_J0193"))) * 100000000D) / 100000000D).ToString("0.00000000")

                    ' The finished line passes through CNM_CUT before writing, so the text in the
                    ' file can differ from wstr.
                    fst.WriteLine(CNM_CUT(wstr))
                    'JYL0901のレイアウトを見て01・・・とフィールドを設定する ()()()() ここまで
                    cnt += 1
                Loop
            End If
            ' Closing here and clearing AppendFlg stops the Finally block from closing the writer
            ' a second time on the success path.
            fst.Close()
            AppendFlg = False
            ' The jump to LBLEND leaves the Try, so the Finally block runs first. The result is
            ' set to True only after cleanup and counting are done.
            GoTo LBLEND
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. Finally still runs before the new exception propagates.
            Throw New Exception("JY0801CV " & ex.Message, ex)
        Finally
            ' Reached with AppendFlg True only when an exception skipped the normal Close, so the
            ' file handle is released before the file may be deleted below.
            If AppendFlg = True Then
                fst.Close()
            End If
            ' cnt counts only data rows, so a file with just the header is deleted. This also
            ' happens when an exception is thrown before the first row is written.
            If cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is a member shared across the partial class. It accumulates written rows
                ' across export calls, including the rows written before an exception that happens
                ' after at least one row.
                JISCNT += cnt
            End If
            ' The reader is disposed on every path once it exists. This runs after the writer is
            ' closed and after the file is deleted or counted.
            If sqldr IsNot Nothing Then
                sqldr.Dispose()
            End If
        End Try
LBLEND:
        ' Sets the function result to True. Only the success path reaches this label, because the
        ' failure path leaves through the rethrown exception.
        JY0801CV = True
    End Function


End Class
