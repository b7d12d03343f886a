' Exports rows of JISY0913 into a fixed-width Shift-JIS text file for one prefecture and an
' inclusive year range, optionally narrowed to one insurer. DJOY08031 first builds the SELECT
' text, then opens the output file and runs the query through dbj.ExecuteSql2. For each row it
' uses Refer and Refer2 to look up the old insurer code, the division code and the base rate, then
' writes three 1024-character records. OUTCNT is reset at the start and read in Finally, where a
' zero count deletes the file and any other count is added to JISCNT. The code relies on Option
' Strict Off throughout: reader values are compared with 0, passed to Decimal.Parse and converted
' to Date and String without explicit casts.
Option Strict Off
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    '************************************************************************************
    '　【関 数 名】：DJOY08031
    '　【処理概要】：住民票等移管に係るファイル
    '　【 戻 り 値】：True=正常、False=エラー
    '*************************************************************************************
    Public Function DJOY08031(ByVal g開始年度 As String, _
                          ByVal g終了年度 As String, _
                          ByVal gPATH As String, _
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                          ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' The reader starts as Nothing so Finally can tell whether the query ran before disposing
        ' it.
        Dim reader As OdbcDataReader = Nothing
        ' SQLSTR is only ever appended to, in this order: the SELECT list, the FROM clause, one of
        ' two WHERE clauses and the ORDER BY. The finished text is sent once to dbj.ExecuteSql2
        ' after the output file is open. Each appended piece must keep its own leading space or
        ' comma, or the pieces run together.
        Dim SQLSTR As String = ""
        ' OutRecord is declared once for the method and cleared at the start of each row. After a
        ' row it holds three 1024-character records, each followed by CR LF, which is 3078
        ' characters in all, and it is written in one piece.
        Dim OutRecord As String = ""
        '----------------------------------------------------------
        ' SQL文の編集
        '----------------------------------------------------------
        SQLSTR = "select "
        ' Every column is read back by its tb1_ alias, so renaming an alias means changing the
        ' matching reader lookup.
        SQLSTR += " tb1.NENDO as tb1_NENDO"
        ' tb1_TCD supplies the prefecture part of every record head and the TCD term of each Refer
        ' and Refer2 condition for the row. It is needed even though the WHERE clause already
        ' fixes the prefecture.
        SQLSTR += ",tb1.TCD as tb1_TCD"
        ' tb1_HCD is the current insurer code. It drives the OLDHCD and DIV lookups and the
        ' base-rate-free head logic, and it is written into the head only when the insurer master
        ' holds no old code for it.
        SQLSTR += ",tb1.HCD as tb1_HCD"

        '----------------------------------------------------------
        '区分コード"1101"
        SQLSTR += ",tb1.NENDO  as tb1_NENDO "
        ' The order of fields in the file comes from the write blocks below, not from this SELECT
        ' list. Column numbers missing from this list are not exported at all. The 区分コード 1101
        ' group fills record 1.
        SQLSTR += ",tb1.J0011 as tb1_J0011"
        ' A reader lookup by an alias missing from this list throws IndexOutOfRangeException at
        ' the first row, and Catch wraps that into the method's exception. Adding an amount needs
        ' three changes: a line here, a write block in the right record, and 13 fewer padding
        ' spaces in that record.
        SQLSTR += ",tb1.J0012 as tb1_J0012"
        SQLSTR += ",tb1.J0013 as tb1_J0013"
        SQLSTR += ",tb1.J0015 as tb1_J0015"
        SQLSTR += ",tb1.J0016 as tb1_J0016"
        SQLSTR += ",tb1.J0017 as tb1_J0017"
        SQLSTR += ",tb1.J0018 as tb1_J0018"
        SQLSTR += ",tb1.J0019 as tb1_J0019"
        ' In record 1 the numbers run in blocks of ten with ones digits 1, 2, 3, 5, 6, 7, 8 and 9.
        ' J0020, J0024 and every other number ending in 0 or 4 up to J0062 is left out.
        SQLSTR += ",tb1.J0021 as tb1_J0021"
        SQLSTR += ",tb1.J0022 as tb1_J0022"
        SQLSTR += ",tb1.J0023 as tb1_J0023"
        SQLSTR += ",tb1.J0025 as tb1_J0025"
        SQLSTR += ",tb1.J0026 as tb1_J0026"
        SQLSTR += ",tb1.J0027 as tb1_J0027"
        SQLSTR += ",tb1.J0028 as tb1_J0028"
        SQLSTR += ",tb1.J0029 as tb1_J0029"
        SQLSTR += ",tb1.J0031 as tb1_J0031"
        SQLSTR += ",tb1.J0032 as tb1_J0032"
        SQLSTR += ",tb1.J0033 as tb1_J0033"

        ' The blank line above J0035 has no effect. J0035 follows J0033 directly, both in the
        ' query and in record 1.
        SQLSTR += ",tb1.J0035 as tb1_J0035"
        SQLSTR += ",tb1.J0036 as tb1_J0036"
        SQLSTR += ",tb1.J0037 as tb1_J0037"
        SQLSTR += ",tb1.J0038 as tb1_J0038"
        SQLSTR += ",tb1.J0039 as tb1_J0039"
        SQLSTR += ",tb1.J0041 as tb1_J0041"
        SQLSTR += ",tb1.J0042 as tb1_J0042"
        SQLSTR += ",tb1.J0043 as tb1_J0043"
        SQLSTR += ",tb1.J0045 as tb1_J0045"
        SQLSTR += ",tb1.J0046 as tb1_J0046"
        SQLSTR += ",tb1.J0047 as tb1_J0047"
        SQLSTR += ",tb1.J0048 as tb1_J0048"
        SQLSTR += ",tb1.J0049 as tb1_J0049"
        SQLSTR += ",tb1.J0051 as tb1_J0051"
        SQLSTR += ",tb1.J0052 as tb1_J0052"
        SQLSTR += ",tb1.J0053 as tb1_J0053"
        SQLSTR += ",tb1.J0055 as tb1_J0055"
        SQLSTR += ",tb1.J0056 as tb1_J0056"
        SQLSTR += ",tb1.J0057 as tb1_J0057"
        SQLSTR += ",tb1.J0058 as tb1_J0058"
        SQLSTR += ",tb1.J0059 as tb1_J0059"
        SQLSTR += ",tb1.J0061 as tb1_J0061"
        ' J0062 closes the record 1 group. Every alias from J0011 to here needs a matching write
        ' block in record 1, placed between the rate field and that record's padding, in the same
        ' order as the file layout requires.
        SQLSTR += ",tb1.J0062 as tb1_J0062"
        '----------------------------------------------------------
        '区分コード"1102"
        SQLSTR += ",tb1.J0071 as tb1_J0071"
        ' The 区分コード 1102 group fills record 2 only.
        SQLSTR += ",tb1.J0072 as tb1_J0072"
        SQLSTR += ",tb1.J0073 as tb1_J0073"
        SQLSTR += ",tb1.J0075 as tb1_J0075"
        SQLSTR += ",tb1.J0076 as tb1_J0076"
        ' Record 2 uses a different pattern. In each block of ten the ones digits are 1, 2, 3, 5,
        ' 6, 8 and 9, so J0074, J0077, J0080 and every other number ending in 4, 7 or 0 is never
        ' selected between J0071 and J0122.
        SQLSTR += ",tb1.J0078 as tb1_J0078"
        SQLSTR += ",tb1.J0079 as tb1_J0079"
        SQLSTR += ",tb1.J0081 as tb1_J0081"
        SQLSTR += ",tb1.J0082 as tb1_J0082"
        SQLSTR += ",tb1.J0083 as tb1_J0083"
        SQLSTR += ",tb1.J0085 as tb1_J0085"
        SQLSTR += ",tb1.J0086 as tb1_J0086"
        SQLSTR += ",tb1.J0088 as tb1_J0088"
        SQLSTR += ",tb1.J0089 as tb1_J0089"
        SQLSTR += ",tb1.J0091 as tb1_J0091"
        SQLSTR += ",tb1.J0092 as tb1_J0092"
        SQLSTR += ",tb1.J0093 as tb1_J0093"
        SQLSTR += ",tb1.J0095 as tb1_J0095"
        SQLSTR += ",tb1.J0096 as tb1_J0096"
        SQLSTR += ",tb1.J0098 as tb1_J0098"
        SQLSTR += ",tb1.J0099 as tb1_J0099"
        SQLSTR += ",tb1.J0101 as tb1_J0101"
        SQLSTR += ",tb1.J0102 as tb1_J0102"
        SQLSTR += ",tb1.J0103 as tb1_J0103"
        SQLSTR += ",tb1.J0105 as tb1_J0105"
        SQLSTR += ",tb1.J0106 as tb1_J0106"
        SQLSTR += ",tb1.J0108 as tb1_J0108"
        SQLSTR += ",tb1.J0109 as tb1_J0109"
        SQLSTR += ",tb1.J0111 as tb1_J0111"
        SQLSTR += ",tb1.J0112 as tb1_J0112"
        SQLSTR += ",tb1.J0113 as tb1_J0113"
        SQLSTR += ",tb1.J0115 as tb1_J0115"
        SQLSTR += ",tb1.J0116 as tb1_J0116"
        SQLSTR += ",tb1.J0118 as tb1_J0118"
        SQLSTR += ",tb1.J0119 as tb1_J0119"
        SQLSTR += ",tb1.J0121 as tb1_J0121"
        ' J0122 ends the 37 amounts of record 2. Thirty-seven fields of 13 characters is why that
        ' record needs 443 padding spaces rather than record 1's 365.
        SQLSTR += ",tb1.J0122 as tb1_J0122"
        '----------------------------------------------------------
        '区分コード"1103"
        SQLSTR += ",tb1.J0131 as tb1_J0131"
        ' The 区分コード 1103 group fills record 3 only.
        SQLSTR += ",tb1.J0132 as tb1_J0132"
        ' Record 3 starts with the same ones-digit pattern as record 1 (1, 2, 3, then 5 to 9) for
        ' J0131 to J0152.
        SQLSTR += ",tb1.J0133 as tb1_J0133"
        SQLSTR += ",tb1.J0135 as tb1_J0135"
        SQLSTR += ",tb1.J0136 as tb1_J0136"
        SQLSTR += ",tb1.J0137 as tb1_J0137"
        SQLSTR += ",tb1.J0138 as tb1_J0138"
        SQLSTR += ",tb1.J0139 as tb1_J0139"
        SQLSTR += ",tb1.J0141 as tb1_J0141"
        SQLSTR += ",tb1.J0142 as tb1_J0142"
        SQLSTR += ",tb1.J0143 as tb1_J0143"
        SQLSTR += ",tb1.J0145 as tb1_J0145"
        SQLSTR += ",tb1.J0146 as tb1_J0146"
        SQLSTR += ",tb1.J0147 as tb1_J0147"
        SQLSTR += ",tb1.J0148 as tb1_J0148"
        SQLSTR += ",tb1.J0149 as tb1_J0149"
        SQLSTR += ",tb1.J0151 as tb1_J0151"
        SQLSTR += ",tb1.J0152 as tb1_J0152"
        ' The list jumps from J0152 to J0161, so J0153 to J0160 have no place in record 3.
        SQLSTR += ",tb1.J0161 as tb1_J0161"
        SQLSTR += ",tb1.J0162 as tb1_J0162"
        SQLSTR += ",tb1.J0163 as tb1_J0163"
        SQLSTR += ",tb1.J0165 as tb1_J0165"
        SQLSTR += ",tb1.J0166 as tb1_J0166"
        SQLSTR += ",tb1.J0167 as tb1_J0167"
        SQLSTR += ",tb1.J0168 as tb1_J0168"
        SQLSTR += ",tb1.J0169 as tb1_J0169"
        SQLSTR += ",tb1.J0171 as tb1_J0171"
        SQLSTR += ",tb1.J0172 as tb1_J0172"
        SQLSTR += ",tb1.J0173 as tb1_J0173"
        SQLSTR += ",tb1.J0175 as tb1_J0175"
        SQLSTR += ",tb1.J0176 as tb1_J0176"
        SQLSTR += ",tb1.J0177 as tb1_J0177"
        SQLSTR += ",tb1.J0178 as tb1_J0178"
        SQLSTR += ",tb1.J0179 as tb1_J0179"
        SQLSTR += ",tb1.J0181 as tb1_J0181"
        SQLSTR += ",tb1.J0182 as tb1_J0182"
        ' A second jump, from J0182 to J0191, leaves out J0183 to J0190. J0191, J0192 and J0193
        ' are the last three amounts of record 3.
        SQLSTR += ",tb1.J0191 as tb1_J0191"
        SQLSTR += ",tb1.J0192 as tb1_J0192"
        ' J0193 is selected like every other amount. Only its write block treats it differently.
        SQLSTR += ",tb1.J0193 as tb1_J0193"
        '----------------------------------------------------------
        SQLSTR += " from JISY0913 as tb1 "
        ' An empty insurer code selects every insurer in the prefecture. In both branches a row is
        ' exported only if the insurer exists in 保険者マスタ for the same prefecture and 報告マスタ has
        ' J_FPD = 1 for it. If the 報告マスタ row is missing, the subquery yields null and the insurer
        ' is left out. That subquery must return a single row per prefecture and insurer. Single
        ' quotes in the year bounds are doubled before the bounds are placed in quotes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = ("") Then
            ' BETWEEN includes both bounds, so equal start and end years select exactly that year.
            ' A start year that sorts after the end year selects nothing, which leaves an empty
            ' file that Finally deletes. The year inputs are compared as quoted text, while Val
            ' turns a prefecture input such as "07" into the bare number 7 in the SQL.
            SQLSTR += " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & _
                "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " " & _
                "and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " " & _
                "and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val keeps only the leading numeric part of the prefecture and insurer inputs, so
            ' non-numeric text becomes 0. Insurer codes 901 to 914 are excluded here as well, so
            ' requesting one of them explicitly finds no rows and the file is deleted.
            SQLSTR += " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & _
                "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                "  and " & _
                "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " " & _
                "and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " " & _
                "and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        '----------------------------------------------------------
        SQLSTR += " ORDER BY TCD ASC , HCD ASC "
        ' The function result stays False for the whole Try block. The only statement that sets it
        ' to True comes after the Try block ends.
        DJOY08031 = False
        ' sw is declared outside the Try so that Finally can reach it. If the constructor throws,
        ' for example because the folder in gPATH does not exist, sw stays Nothing and OUTCNT is
        ' 0. No file exists to delete, and JISCNT gains 0.
        Dim sw As System.IO.StreamWriter = Nothing
        ' The file is opened before the query runs. If the query, or anything before the first
        ' Write, then fails, OUTCNT is still 0 and Finally deletes gPATH. Any earlier file at that
        ' path was already truncated by the open, so it is gone as well, while the exception still
        ' reaches the caller.
        Try
            '----------------------------------------------------------
            ' テキストファイルオープン（住民票等移管に係るファイル）
            '----------------------------------------------------------
            Dim SjutfLsuwrite As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' This is the per-call row count. Finally uses it to choose between deleting the file
            ' and adding to JISCNT.
            OUTCNT = 0
            ' Code page 932 is Shift-JIS. Every character written is an ASCII digit, sign, space
            ' or CR LF, so each takes one byte and a 1024-character record is 1024 bytes. The
            ' False argument overwrites any existing file at gPATH. The file is created before the
            ' query runs, so it exists even when no rows are found.
            sw = New System.IO.StreamWriter(gPATH, False, SjutfLsuwrite)
            '----------------------------------------------------------
            ' SQL文の実行
            '----------------------------------------------------------
            reader = dbj.ExecuteSql2(SQLSTR)
            ' With no rows nothing is written. The empty file is closed, and because OUTCNT stays
            ' 0 it is deleted in Finally.
            If reader.HasRows Then

                ' Each row is one insurer for one year, so a range of years yields several rows
                ' per insurer, each with its own three records. Rows arrive sorted by prefecture
                ' and then current HCD. Within one insurer the query sets no order for the years.
                Do While reader.Read()
                    ' The NENDO value is converted to Date before anything else in the row. If it
                    ' is not a date, this throws, nothing of the row is written, and the export
                    ' stops through Catch.
                    Dim YY As Date = reader("tb1_NENDO")
                    ' NENDO must parse as a date. Only the last two digits of its calendar year
                    ' are written, so years a century apart produce the same text.
                    Dim NENDO As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits, so 1 becomes "01". A value
                    ' of 100 or more would widen the head.
                    Dim FMTE_TCD As String = Val(reader("tb1_TCD")).ToString("00")
                    ' When the insurer master holds an old insurer code, that code replaces HCD in
                    ' the file. The query filters, the ordering and the later lookups by HCD still
                    ' use the current code.
                    Dim FMTE_HCD1 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))

                    ' A stored old code of "0" counts as having no old code, so the current HCD is
                    ' written.
                    If FMTE_HCD1 = "0" Then
                        ' Only the exact text "0" is cleared. A stored "00" is kept as an old
                        ' code, and the padding below turns it into "000".
                        FMTE_HCD1 = ""
                    End If

                    ' FMTE_HCD is chosen once per row. All three records write it at record
                    ' columns 5 to 7.
                    Dim FMTE_HCD As String
                    ' VB's = on strings treats Nothing as equal to "". An old code that comes back
                    ' as Nothing therefore also falls through to the current HCD.
                    If FMTE_HCD1 = "" Then
                        ' Under Option Strict Off the column value is converted to text here. For
                        ' an HCD of 205 this gives "205", which the padding below leaves
                        ' unchanged.
                        FMTE_HCD = reader("tb1_HCD")
                    Else
                        ' For example, current HCD 205 with old code "12" writes "012" in the
                        ' head. The query order and the DIV lookup still use 205.
                        FMTE_HCD = FMTE_HCD1
                    End If

                    ' The insurer code is zero-padded to three digits, so 7 becomes "007". A code
                    ' of 1000 or more gives four characters and shifts the rest of the record.
                    FMTE_HCD = Val(FMTE_HCD).ToString("000")
                    ' The creation date is read from the clock for each row and written as yyMMdd.
                    Dim SAKUSIN As String = Date.Today.ToString("yyMMdd")
                    ' Val turns a blank or non-numeric division code into 0, which is then written
                    ' as "0".
                    Dim n As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    '----------------------------------------------------------
                    '全体基礎データ作成
                    '基礎率（年度16/03搭載）
                    Dim FMTE_RITU As String = Refer2("基礎率", "率", "年度='" & reader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0

                    '先頭部分
                    OutRecord = ""
                    ' Record 1 builds its head, except SAKUSIN, again from the reader instead of
                    ' using NENDO, FMTE_TCD, FMTE_HCD and n, which records 2 and 3 use. Both routes
                    ' must produce the same text, or the three records of one row will not share
                    ' the same key.
                    OutRecord &= DateTime.Parse(reader("tb1_NENDO")).ToString("yy")
                    ' For a TCD of 3 this gives "03", the same text as FMTE_TCD, which records 2
                    ' and 3 place at record columns 3 and 4.
                    OutRecord &= Val(reader("tb1_TCD")).ToString("00")
                    ' FMTE_HCD is already padded, so this yields the same text again: "012" goes
                    ' through Val to 12 and back to "012".
                    OutRecord &= Val(FMTE_HCD).ToString("000")
                    ' The record number within the row's group; records 2 and 3 carry "02" and
                    ' "03".
                    OutRecord &= "01"
                    ' SAKUSIN fills record columns 10 to 15 of all three records of a row. It is
                    ' read again for each row, so rows written on either side of midnight can
                    ' carry different dates.
                    OutRecord &= SAKUSIN
                    ' This is the same lookup as n. The division code must be 0 to 9 to stay one
                    ' character; a two-digit or negative value widens the head.
                    OutRecord &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    ' The head is 16 characters: year 2, prefecture 2, insurer 3, record number 2,
                    ' date 6 and division 1. These 84 spaces put the first amount at column 101. A
                    ' head value that formats wider than its width shifts every later column and
                    ' makes the record longer than 1024.
                    OutRecord &= Space(84)

                    ' FMTE_RITU is held as a String. Under Option Strict Off it is converted to a
                    ' number for this comparison, and Decimal.Parse reads it back from text.
                    If FMTE_RITU >= 0 Then
                        ' Each signed field is one sign character and 12 zero-padded digits of the
                        ' absolute value, 13 characters in all. The sign is "0" for zero or
                        ' positive and "-" for negative. For example, 5678 gives "0000000005678"
                        ' and -1234 gives "-000000001234". The format drops any fraction by
                        ' rounding to a whole number. A magnitude of 10^12 or more gives 13 digits
                        ' and lengthens the record.
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(FMTE_RITU)).ToString("000000000000")
                    Else
                        ' The rate fills record columns 101 to 113 of record 1. A rate of -0.25
                        ' makes FMTE_RITU -25000000, takes this branch and writes "-000025000000".
                        ' A rate of 0.5 gives 50000000, and the other branch writes
                        ' "0000050000000".
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(FMTE_RITU)).ToString("000000000000")
                    End If

                    '増大など予備領域
                    If reader("tb1_J0011") >= 0 Then
                        ' J0011 is the first amount of record 1, at record columns 114 to 126,
                        ' right after the rate. A value of 1234.6 is written as "0000000001235".
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0011"))).ToString("000000000000")
                    Else
                        ' The sign comes from the raw value and the digits from its absolute
                        ' value, so -42 gives "-000000000042".
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0011"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0012") >= 0 Then
                        ' J0012 sits at record columns 127 to 139. The comparison with 0 is
                        ' resolved at run time, and Decimal.Parse receives the reader value
                        ' converted to text, both allowed only because Option Strict is Off.
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0012"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0012"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0013") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0013"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0013"))).ToString("000000000000")
                    End If


                    ' J0014 is not selected, so J0015 directly follows J0013 and sits at record
                    ' columns 153 to 165.
                    If reader("tb1_J0015") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0015"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0015"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0016") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0016"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0016"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0017") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0017"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0017"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0018") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0018"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0018"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0019") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0019"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0019"))).ToString("000000000000")
                    End If
                    ' J0020 is not selected either. J0021 is the 9th amount, at record columns 218
                    ' to 230.
                    If reader("tb1_J0021") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0021"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0021"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0022") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0022"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0022"))).ToString("000000000000")
                    End If
                    ' J0023 is the 11th amount of record 1, at record columns 244 to 256.
                    If reader("tb1_J0023") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0023"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0023"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0025") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0025"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0025"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0026") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0026"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0026"))).ToString("000000000000")
                    End If
                    ' J0027 is the 14th amount, at record columns 283 to 295.
                    If reader("tb1_J0027") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0027"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0027"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0028") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0028"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0028"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0029") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0029"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0029"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0031") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0031"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0031"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0032") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0032"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0032"))).ToString("000000000000")
                    End If
                    ' J0033 is the 19th amount, at record columns 348 to 360. The next block of
                    ' ten starts at J0035.
                    If reader("tb1_J0033") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0033"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0033"))).ToString("000000000000")
                    End If


                    ' J0035 is the 20th amount of record 1, at record columns 361 to 373.
                    If reader("tb1_J0035") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0035"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0035"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0036") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0036"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0036"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0037") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0037"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0037"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0038") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0038"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0038"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0039") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0039"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0039"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0041") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0041"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0041"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0042") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0042"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0042"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0043") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0043"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0043"))).ToString("000000000000")
                    End If
                    ' J0045 is the 28th amount of record 1, at record columns 465 to 477.
                    If reader("tb1_J0045") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0045"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0045"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0046") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0046"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0046"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0047") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0047"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0047"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0048") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0048"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0048"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0049") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0049"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0049"))).ToString("000000000000")
                    End If
                    ' J0051 is the 33rd amount, at record columns 530 to 542.
                    If reader("tb1_J0051") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0051"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0051"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0052") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0052"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0052"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0053") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0053"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0053"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0055") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0055"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0055"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0056") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0056"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0056"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0057") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0057"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0057"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0058") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0058"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0058"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0059") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0059"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0059"))).ToString("000000000000")
                    End If
                    ' J0061 is the 41st amount, at record columns 634 to 646.
                    If reader("tb1_J0061") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0061"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0061"))).ToString("000000000000")
                    End If
                    ' J0062 is the 42nd and last amount of record 1, at record columns 647 to 659.
                    ' The 365 padding spaces then fill columns 660 to 1024.
                    If reader("tb1_J0062") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0062"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0062"))).ToString("000000000000")
                    End If
                    '増大など予備領域
                    OutRecord &= Space(365)
                    ' Record 1 is exactly 1024 characters before this CR LF. It has a
                    ' 100-character head, then 43 signed fields of 13 characters (the base rate
                    ' plus 42 amounts, 559 in all), then 365 spaces. Adding or removing an amount
                    ' means changing that padding by 13 per field.
                    OutRecord &= vbCrLf


                    '追加OutRecordをセット
                    OutRecord &= NENDO
                    ' Records 2 and 3 take their head from values computed once for the row. A
                    ' change to how NENDO, FMTE_TCD or n is computed therefore reaches these
                    ' records but not record 1, which builds those parts again from the reader and
                    ' a second lookup.
                    OutRecord &= FMTE_TCD
                    ' This fills record columns 5 to 7 of record 2. For an insurer with a stored
                    ' old code, it is the old code, such as "012".
                    OutRecord &= FMTE_HCD
                    ' Record columns 8 and 9 hold "02". Together with "01" and "03", this number
                    ' is what tells the three lines of one row apart when the rest of the head is
                    ' equal.
                    OutRecord &= "02"

                    ' This is the same SAKUSIN value as in record 1, at record columns 10 to 15.
                    OutRecord &= SAKUSIN
                    ' n fills record column 16. It was looked up once before record 1 was built,
                    ' and record 1 repeats the same Refer2 call. The two values match as long as
                    ' the insurer master does not change between the two lookups.
                    OutRecord &= n


                    ' Record 2 reuses the head values computed once for this row, and the 84
                    ' spaces again put the first amount at column 101.
                    OutRecord &= Space(84)


                    ' Record 2 holds J0071 to J0122 with the same sign and 12-digit rule as record
                    ' 1, but it has no base rate field.
                    If reader("tb1_J0071") >= 0 Then
                        ' J0071 is the first amount of record 2, at record columns 101 to 113, the
                        ' place the rate holds in record 1.
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0071"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0071"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0072") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0072"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0072"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0073") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0073"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0073"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0075") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0075"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0075"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0076") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0076"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0076"))).ToString("000000000000")
                    End If

                    ' J0077 is not selected, so J0078 follows J0076 and sits at record columns 166
                    ' to 178.
                    If reader("tb1_J0078") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0078"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0078"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0079") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0079"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0079"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0081") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0081"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0081"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0082") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0082"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0082"))).ToString("000000000000")
                    End If
                    ' J0083 is the 10th amount of record 2, at record columns 218 to 230.
                    If reader("tb1_J0083") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0083"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0083"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0085") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0085"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0085"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0086") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0086"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0086"))).ToString("000000000000")
                    End If

                    ' J0088 is the 13th amount of record 2, at record columns 257 to 269.
                    If reader("tb1_J0088") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0088"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0088"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0089") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0089"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0089"))).ToString("000000000000")
                    End If
                    ' J0091 is the 15th amount, at record columns 283 to 295.
                    If reader("tb1_J0091") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0091"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0091"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0092") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0092"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0092"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0093") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0093"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0093"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0095") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0095"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0095"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0096") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0096"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0096"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0098") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0098"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0098"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0099") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0099"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0099"))).ToString("000000000000")
                    End If
                    ' J0101 is the 22nd amount, at record columns 374 to 386.
                    If reader("tb1_J0101") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0101"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0101"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0102") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0102"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0102"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0103") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0103"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0103"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0105") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0105"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0105"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0106") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0106"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0106"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0108") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0108"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0108"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0109") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0109"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0109"))).ToString("000000000000")
                    End If
                    ' J0111 is the 29th amount, at record columns 465 to 477.
                    If reader("tb1_J0111") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0111"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0111"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0112") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0112"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0112"))).ToString("000000000000")
                    End If
                    ' J0113 is the 31st amount, at record columns 491 to 503.
                    If reader("tb1_J0113") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0113"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0113"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0115") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0115"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0115"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0116") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0116"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0116"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0118") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0118"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0118"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0119") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0119"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0119"))).ToString("000000000000")
                    End If
                    ' J0121 is the 36th amount, at record columns 556 to 568.
                    If reader("tb1_J0121") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0121"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0121"))).ToString("000000000000")
                    End If
                    ' J0122 is the last amount of record 2, at record columns 569 to 581. The
                    ' padding starts at column 582.
                    If reader("tb1_J0122") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0122"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0122"))).ToString("000000000000")
                    End If

                    '２行目
                    '増大など予備領域
                    OutRecord &= Space(443)

                    ' Record 2 is 1024 characters before this CR LF: 100 for the head, 37 fields
                    ' of 13 characters (481), and 443 spaces.
                    OutRecord &= vbCrLf

                    '追加OutRecordをセット
                    OutRecord &= NENDO
                    ' This fills record columns 3 and 4 of record 3, from the same FMTE_TCD as
                    ' record 2.
                    OutRecord &= FMTE_TCD

                    ' This fills record columns 5 to 7 of record 3, from the same FMTE_HCD used in
                    ' records 1 and 2.
                    OutRecord &= FMTE_HCD
                    ' "03" marks the last of the three lines of the row.
                    OutRecord &= "03"

                    ' SAKUSIN is written again, so all three lines of one row share one creation
                    ' date.
                    OutRecord &= SAKUSIN

                    ' The DIV value n goes in record column 16, the same as in record 2.
                    OutRecord &= n

                    ' Record 3 uses the same head and the same 84 spaces, so its amounts also
                    ' start at column 101.
                    OutRecord &= Space(84)


                    ' Record 3 holds J0131 to J0193. The final field, J0193, is scaled
                    ' differently, as noted below.
                    If reader("tb1_J0131") >= 0 Then
                        ' J0131 is the first amount of record 3, at record columns 101 to 113.
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0131"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0131"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0132") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0132"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0132"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0133") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0133"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0133"))).ToString("000000000000")
                    End If
                    ' J0134 is not selected, so J0135 follows J0133 at record columns 140 to 152.
                    If reader("tb1_J0135") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0135"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0135"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0136") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0136"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0136"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0137") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0137"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0137"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0138") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0138"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0138"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0139") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0139"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0139"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0141") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0141"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0141"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0142") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0142"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0142"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0143") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0143"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0143"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0145") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0145"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0145"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0146") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0146"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0146"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0147") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0147"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0147"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0148") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0148"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0148"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0149") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0149"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0149"))).ToString("000000000000")
                    End If
                    ' J0151 is the 17th amount of record 3, at record columns 309 to 321.
                    If reader("tb1_J0151") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0151"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0151"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0152") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0152"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0152"))).ToString("000000000000")
                    End If
                    ' J0161 follows J0152 directly in the record and is the 19th amount, at record
                    ' columns 335 to 347.
                    If reader("tb1_J0161") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0161"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0161"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0162") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0162"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0162"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0163") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0163"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0163"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0165") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0165"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0165"))).ToString("000000000000")
                    End If
                    ' J0166 is the 23rd amount of record 3, at record columns 387 to 399.
                    If reader("tb1_J0166") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0166"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0166"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0167") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0167"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0167"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0168") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0168"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0168"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0169") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0169"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0169"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0171") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0171"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0171"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0172") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0172"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0172"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0173") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0173"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0173"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0175") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0175"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0175"))).ToString("000000000000")
                    End If
                    ' J0176 is the 31st amount, at record columns 491 to 503.
                    If reader("tb1_J0176") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0176"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0176"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0177") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0177"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0177"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0178") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0178"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0178"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0179") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0179"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0179"))).ToString("000000000000")
                    End If
                    ' J0181 is the 35th amount, at record columns 543 to 555.
                    If reader("tb1_J0181") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0181"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0181"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0182") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0182"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0182"))).ToString("000000000000")
                    End If
                    ' J0191 sits at record columns 569 to 581, the same columns that J0122
                    ' occupies in record 2.
                    If reader("tb1_J0191") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0191"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0191"))).ToString("000000000000")
                    End If
                    If reader("tb1_J0192") >= 0 Then
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0192"))).ToString("000000000000")
                    Else
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0192"))).ToString("000000000000")
                    End If
                    ' J0193 is the 39th and last amount of record 3, at record columns 595 to 607.
                    ' The padding follows from column 608.
                    If reader("tb1_J0193") >= 0 Then
                        ' Unlike the other amounts, J0193 is scaled by 10^8 before formatting,
                        ' giving it the same eight implied decimals as the base rate. For example,
                        ' 0.125 becomes 12500000 and is written as "0000012500000".
                        OutRecord &= "0" & Math.Abs(Decimal.Parse(reader("tb1_J0193") * 100000000)).ToString("000000000000")
                    Else
                        ' A J0193 of -0.125 gives "-000012500000". A magnitude of 10000 or more
                        ' reaches 10^12 after scaling and no longer fits in 12 digits.
                        OutRecord &= "-" & Math.Abs(Decimal.Parse(reader("tb1_J0193") * 100000000)).ToString("000000000000")
                    End If

                    ' Record 3 totals 1024 characters: 100 for the head, 39 fields of 13
                    ' characters (507), and these 417 spaces.
                    OutRecord &= Space(417)
                    ' Every record, including the last of each row, ends with CR LF, so the file
                    ' ends with a line break. Each row adds exactly 3078 bytes, so 10 rows make a
                    ' file of 30780 bytes.
                    OutRecord &= vbCrLf

                    ' All three records of one row are built in memory and written with a single
                    ' call. An exception part way through building a row therefore adds none of
                    ' that row to the file. OUTCNT counts rows (one insurer for one year), and
                    ' each row is three lines.
                    sw.Write(OutRecord)
                    ' OUTCNT rises only after Write returns, so a row whose Write throws is not
                    ' counted.
                    OUTCNT += 1

                Loop
            End If
            ' Closing flushes the buffered text and releases the file handle. The zero-row delete
            ' in Finally needs that handle released.
            sw.Close()
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY08031 " & ex.Message, ex)
        Finally
            ' After the Close in Try, Dispose does nothing further. On an exception path, this
            ' call is what releases the file before the delete check below.
            If sw IsNot Nothing Then sw.Dispose()
            ' 対象データが０件の場合、出力ファイルを削除 
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                ' Only an export with zero rows is removed. If an exception occurs after at least
                ' one row was written, OUTCNT is non-zero, so the partial file stays and its count
                ' is still added to JISCNT.
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is a running total across calls and is only ever increased here.
                JISCNT += OUTCNT
            End If

            ' The reader is disposed on every path once the query has run, including after a
            ' failure while writing.
            If Not reader Is Nothing Then
                ' If ExecuteSql2 threw, reader is still Nothing and this step is skipped.
                ' Otherwise the reader is disposed after the file has been closed and the counters
                ' settled.
                reader.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, so a caller sees True or an
        ' exception, never False.
        DJOY08031 = True
    End Function

End Class
