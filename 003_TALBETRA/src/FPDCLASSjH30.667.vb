' Writes a fixed-width text file in code page 932 (Shift_JIS) from JISY0814 rows picked by a year
' range, a prefecture number and, optionally, an insurer number. Only insurers that appear in
' 保険者マスタ, have a 報告マスタ J_FPD flag of 1 and have an HCD outside 901 to 914 are kept. Each row
' becomes three 1024-character lines, with record types 01, 02 and 03. All three share a
' 16-character key prefix, followed by signed 13-character numeric fields and space padding. While
' the reader is still open, Refer and Refer2 fetch extra per-row values: the old insurer number,
' DIV and a rate from 基礎率. The class counters OUTCNT and JISCNT record how many rows were written,
' and an empty result deletes the output file.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True only when the file is finished; any failure is rethrown with the prefix
    ''' "DJOY07041 ", so False is never returned. The two years are compared as quoted strings with
    ''' an inclusive BETWEEN. The prefecture and insurer numbers are pasted into the SQL unquoted,
    ''' so they must be numeric text. An empty insurer number selects every insurer in the
    ''' prefecture.
    ''' </summary>
    Public Function DJOY07041(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim hit As Boolean
        Dim datareadlogin As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim LINE As String = ""
        strSQL = ""
        ' Each column gets a tb1_ alias, and the record-building code reads by those aliases. A
        ' column added or renamed here must be changed in the reader lookups below as well. The J
        ' numbers skip values ending in 4 and 0 (and a few others), and the layouts below use
        ' exactly this set.
        strSQL = "select "
        strSQL = strSQL + " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL + ",tb1.TCD as tb1_TCD"
        strSQL = strSQL + ",tb1.HCD as tb1_HCD"
        strSQL = strSQL + ",tb1.NENDO  as tb1_NENDO "
        strSQL = strSQL + ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL + ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL + ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL + ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL + ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL + ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL + ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL + ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL + ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL + ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL + ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL + ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL + ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL + ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL + ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL + ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL + ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL + ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL + ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL + ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL + ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL + ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL + ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL + ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL + ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL + ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL + ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL + ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL + ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL + ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL + ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL + ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL + ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL + ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL + ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL + ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL + ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL + ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL + ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL + ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL + ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL + ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL + ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL + ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL + ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL + ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL + ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL + ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL + ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL + ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL + ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL + ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL + ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL + ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL + ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL + ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL + ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL + ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL + ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL + ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL + ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL + ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL + ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL + ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL + ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL + ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL + ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL + ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL + ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL + ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL + ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL + ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL + ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL + ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL + ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL + ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL + ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL + ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL + ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL + ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL + ",tb1.J0123 as tb1_J0123"
        strSQL = strSQL + ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL + ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL + ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL + ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL + ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL + ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL + ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL + ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL + ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL + ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL + ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL + ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL + ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL + ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL + ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL + ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL + ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL + ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL + ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL + ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL + ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL + ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL + ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL + ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL + ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL + ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL + ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL + ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL + ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL + ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL + ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL + ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL + ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL + ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL + ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL + ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL + ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL + ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL + ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL + " from JISY0814 as tb1 "
        ' An empty insurer number takes the branch without an HCD filter, so the file covers every
        ' insurer of the prefecture that passes the other conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years have single quotes doubled so they stay inside their literals. TCD is
            ' compared unquoted. EXISTS keeps only insurers found in 保険者マスタ for the same
            ' prefecture. If the 報告マスタ subquery finds no row it yields NULL, so the "=1" test is
            ' not true and the row is dropped. The fourteen HCD exclusions are compared against
            ' quoted strings.
            strSQL = strSQL + " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and" & "   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & "and" & "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   " & "and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This has the same filters as the branch above, plus tb1.HCD equal to the given
            ' insurer number, which is concatenated unquoted like TCD.
            strSQL = strSQL + " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and" & "   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & "  and" & "   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & "and" & "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   " & "and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The output groups rows by prefecture, then by insurer. Rows for the same TCD and HCD in
        ' different years have no defined order among themselves.
        strSQL = strSQL + " ORDER BY TCD ASC , HCD ASC "

        hit = False

        ' The writer is declared outside Try so that Finally can dispose of it on every path.
        Dim file As StreamWriter = Nothing
        Try
            ' Code page 932 writes digits, signs and spaces as one byte each, so each record keeps
            ' its fixed width in bytes as well as in characters.
            Dim enc As Encoding = _
                System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset before anything can fail, so the check in Finally counts only rows
            ' written by this call.
            OUTCNT = 0
            ' Passing False truncates any existing file. The file is created before the query
            ' runs, which is why Finally must delete it when no row is written.
            file = New StreamWriter(gPATH, False, enc)

            ' The returned ODBC reader stays open for the whole loop while Refer and Refer2 run
            ' further lookups for each row.
            datareadlogin = dbj.ExecuteSql2(strSQL) 'sqlの実行

            ' With no rows the loop is skipped and OUTCNT stays 0, so Finally deletes the freshly
            ' created file.
            If datareadlogin.HasRows Then '該当データがあった場合

                ' The loop ends as soon as Read returns anything other than True, which means it
                ' runs once per row.
                Do Until datareadlogin.Read <> True '1行ずつ読込
                    Dim w年度 As Date = datareadlogin("tb1_NENDO")

                    ' This is the last two digits of the year in NENDO. It is placed first in the
                    ' record 02 and 03 prefixes.
                    Dim W発生年月 As String = Date.Parse(datareadlogin("tb1_NENDO")).ToString("yy")
                    ' Val turns TCD into a number and "00" pads it, so 5 becomes "05". Text that
                    ' Val cannot read as a number gives "00".
                    Dim W都道府県番号 As String = Val(datareadlogin("tb1_TCD")).ToString("00")
                    ' The lookup key is the current row's HCD and TCD, concatenated unquoted.
                    Dim w旧保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & datareadlogin("tb1_HCD") & " and TCD=" & datareadlogin("tb1_TCD"))
                    ' An OLDHCD of "0" counts as no old number, just like an empty result.
                    If w旧保険者番号 = "0" Then w旧保険者番号 = ""
                    ' The old number wins when there is one. For example, HCD 12 with OLDHCD 0
                    ' gives 12, while HCD 12 with OLDHCD 34 gives 34.
                    Dim w新保険者番号 As String = If(w旧保険者番号 = "", datareadlogin("tb1_HCD"), w旧保険者番号)
                    ' "000" pads to three digits, so 7 becomes "007". A number above 999 would
                    ' print four digits and shift every later column of records 02 and 03.
                    Dim W保険者番号 As String = Val(w新保険者番号).ToString("000")

                    ' Today's date is read again for every row. It is the only part of the prefix
                    ' that does not come from the data.
                    Dim W現在年月日 As String = Date.Today.ToString("yyMMdd")
                    ' DIV is written as a single digit. If Refer2 returns something Val cannot
                    ' read, it becomes "0".
                    Dim W処理特定番号 As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & datareadlogin("tb1_HCD") & " and TCD=" & datareadlogin("tb1_TCD"))).ToString("0")
                    Dim w率 As Decimal
                    Dim W処理件数 As String

                    ' HCD 1 to 299 takes the rate with 区分コード 09. The late-bound comparison treats
                    ' the HCD value as a number.
                    If datareadlogin("tb1_HCD") >= 1 And datareadlogin("tb1_HCD") <= 299 Then
                        ' The 基礎率 rate for the row's year is scaled by 100000000 to keep eight
                        ' decimal places as an integer. For example, 0.0125 becomes 1250000 and is
                        ' printed as "0000001250000". Adding 0 has no effect.
                        w率 = Refer2("基礎率", "率", "年度='" & datareadlogin("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 + 0
                    ElseIf datareadlogin("tb1_HCD") >= 300 And datareadlogin("tb1_HCD") <= 887 Then
                        ' HCD 300 to 887 uses the rate with 区分コード 13 instead.
                        w率 = Refer2("基礎率", "率", "年度='" & datareadlogin("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0
                    Else
                        ' Every other HCD gets a rate of 0. Since 901 to 914 were already excluded
                        ' in SQL, this covers values such as 0, 888 to 900 and 915 and above. A
                        ' rate of 0 prints as "0000000000000".
                        w率 = 0
                    End If

                    ' The Decimal is stored as text and parsed back when the first field of record
                    ' 01 is built. Any fraction left after scaling is rounded away by the 12-digit
                    ' format.
                    W処理件数 = w率

                    '======================================
                    '   レコード作成
                    '======================================
                    LINE = ""
                    ' This builds the same 16-character prefix that records 02 and 03 take from
                    ' the W variables: year (2), prefecture (2), insurer (3), record type (2),
                    ' today as yyMMdd (6) and DIV (1). It takes the date from W現在年月日 but
                    ' repeats the other lookups instead of reusing those variables, so the two
                    ' must be kept in step.
                    LINE = LINE & Date.Parse(datareadlogin("tb1_NENDO")).ToString("yy")
                    LINE = LINE & Val(datareadlogin("tb1_TCD")).ToString("00")
                    LINE = LINE & Val(w新保険者番号).ToString("000")
                    LINE = LINE & "01"
                    LINE = LINE & W現在年月日
                    LINE = LINE & Val(Refer2("保険者マスタ", "DIV", "HCD=" & datareadlogin("tb1_HCD") & " and TCD=" & datareadlogin("tb1_TCD"))).ToString("0")
                    ' The 84 spaces fill out the 100-character header, so the numeric fields start
                    ' at position 101 in all three record types.
                    LINE = LINE & New String(" "c, 84)
                    ' Every numeric field is 13 characters: "0" for zero or positive, or "-" for
                    ' negative, then the absolute value padded to 12 digits. So -1234 becomes
                    ' "-000000001234" and 56 becomes "0000000000056". A magnitude of 10^12 or more
                    ' would print extra digits and shift the layout. This first field of record 01
                    ' is the scaled rate.
                    LINE = LINE & If(W処理件数 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W処理件数)).ToString("000000000000")
                    ' Here the 43 column fields of record 01 begin, J0011 through J0063 in
                    ' select-list order. Together with the rate they make 44 fields, or 572
                    ' characters.
                    LINE = LINE & If(datareadlogin("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0011"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0012"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0013"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0015"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0016"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0017"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0018"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0019"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0021"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0022"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0023"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0025"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0026"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0027"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0028"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0029"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0031"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0032"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0033"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0035"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0036"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0037"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0038"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0039"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0041"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0042"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0043"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0045"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0046"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0047"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0048"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0049"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0051"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0052"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0053"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0055"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0056"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0057"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0058"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0059"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0061"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0062"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0063") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0063"))).ToString("000000000000")
                    ' The prefix, filler and fields take 16 + 84 + 572 = 672 characters, and 352
                    ' spaces bring the line to 1024.
                    LINE = LINE & New String(" "c, 352)

                    ' CRLF separates the records inside LINE, so a row's three records are written
                    ' together in one call.
                    LINE = LINE & vbCrLf '改行
                    ' Record 02 uses the W variables prepared above: the same year, prefecture,
                    ' insurer, date and DIV as record 01, with record type 02.
                    LINE = LINE & W発生年月
                    LINE = LINE & W都道府県番号
                    LINE = LINE & W保険者番号
                    LINE = LINE & "02"
                    LINE = LINE & W現在年月日
                    LINE = LINE & W処理特定番号
                    ' This is the same 84-space filler as record 01, so the record 02 fields also
                    ' start at position 101.
                    LINE = LINE & New String(" "c, 84)

                    ' Record 02 holds 38 fields, J0071 through J0123, which take 494 characters.
                    LINE = LINE & If(datareadlogin("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0071"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0072"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0073"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0075"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0076"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0078"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0079"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0081"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0082"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0083"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0085"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0086"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0088"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0089"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0091"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0092"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0093"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0095"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0096"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0098"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0099"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0101"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0102"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0103"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0105"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0106"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0108"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0109"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0111"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0112"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0113"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0115"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0116"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0118"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0119"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0121"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0122"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0123") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0123"))).ToString("000000000000")
                    ' 16 + 84 + 494 = 594 characters, and 430 spaces make 1024.
                    LINE = LINE & New String(" "c, 430)
                    LINE = LINE & vbCrLf '改行
                    ' Record 03 repeats the record 02 prefix with record type 03.
                    LINE = LINE & W発生年月
                    LINE = LINE & W都道府県番号
                    LINE = LINE & W保険者番号
                    LINE = LINE & "03"
                    LINE = LINE & W現在年月日
                    LINE = LINE & W処理特定番号
                    LINE = LINE & New String(" "c, 84)

                    ' Record 03 holds 39 fields, J0131 through J0193, which take 507 characters.
                    LINE = LINE & If(datareadlogin("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0131"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0132"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0133"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0135"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0136"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0137"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0138"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0139"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0141"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0142"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0143"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0145"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0146"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0147"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0148"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0149"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0151"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0152"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0161"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0162"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0163"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0165"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0166"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0167"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0168"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0169"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0171"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0172"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0173"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0175"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0176"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0177"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0178"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0179"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0181"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0182"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0191"))).ToString("000000000000")
                    LINE = LINE & If(datareadlogin("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0192"))).ToString("000000000000")
                    ' J0193 is scaled by 100000000 like the rate before it is formatted. The sign
                    ' comes from the unscaled value, which has the same sign. For example, 0.5
                    ' becomes 50000000 and is printed as "0000050000000".
                    LINE = LINE & If(datareadlogin("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(datareadlogin("tb1_J0193") * 100000000)).ToString("000000000000")

                    ' 16 + 84 + 507 = 607 characters, and 417 spaces make 1024.
                    LINE = LINE & New String(" "c, 417)
                    ' The last record also ends with CRLF, so the file ends with a line break
                    ' after every row's block.
                    LINE = LINE & vbCrLf '改行

                    ' OUTCNT counts database rows, not lines. For example, two rows give OUTCNT 2
                    ' and six lines in the file.
                    file.Write(LINE)
                    OUTCNT += 1
                Loop
            End If
            ' Closing inside Try means any error while flushing the last data is caught and
            ' wrapped like the others.
            file.Close()

        Catch ex As Exception

            ' The original exception is kept as the inner exception. Finally still runs before
            ' this exception leaves the method.
            Throw New Exception("DJOY07041 " + ex.Message, ex)

        Finally
            ' Disposing here releases the file handle on the failure path before the deletion
            ' check below tries to remove the file.
            If file IsNot Nothing Then file.Dispose()
            ' The file is deleted whenever no row was completed. That covers an empty result and
            ' also a failure on the first row.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT adds up rows across calls. If a failure happens after some rows were
                ' written, the partial file is kept and those rows are still counted.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is Nothing if the file could not be opened before the query ran, so it is
            ' disposed only when it exists.
            If Not datareadlogin Is Nothing Then
                datareadlogin.Dispose()
            End If

        End Try
        ' This line is reached only when no exception occurred, because failures leave the method
        ' through the rethrow above.
        hit = True
        Return hit
    End Function

End Class
