' Exports a fixed-width text file from table JISY0914. One query selects the rows for a range of
' NENDO values and one prefecture, optionally narrowed to one insurer. Each returned row becomes
' three records numbered 01, 02 and 03, each 1024 characters when every field has its nominal
' width and each ended by CR/LF. Every record starts with a 16-character key and 84 spaces, then
' signed 13-character numeric fields, then trailing spaces; the insurer code, DIV and the leading
' rate of record 01 come from per-row lookups through Refer and Refer2. OUTCNT and JISCNT,
' declared outside this function, carry the exported row count out, and a run that writes no row
' deletes its output file; Option Strict Off lets the code compare and convert the reader's Object
' values directly.
Option Strict Off
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the export completes. Every failure inside the Try is rethrown, so a
    ''' caller receives either True or an exception. g開始年度 and g終了年度 are inserted as quoted string
    ''' literals into a BETWEEN on NENDO, so their text must compare correctly against stored NENDO
    ''' values. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ exports every eligible insurer of the prefecture, and any
    ''' other value restricts the export to one HCD. An existing file at gPATH is replaced.
    ''' </summary>
    Public Function DJOY0804(g開始年度 As String, g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared before the Try so the Finally block can dispose it even when the query or a row
        ' conversion throws.
        Dim readODBC As OdbcDataReader = Nothing
        Dim SQL1 As String = ""
        ' OUTPUT collects the three records of one row and is cleared at the start of each
        ' iteration, so the file receives one write per row.
        Dim OUTPUT As String = ""

        ' SQL文の設定
        SQL1 = "select "
        ' The tb1_ aliases are the names the loop passes to readODBC(...), so renaming an alias
        ' needs the same change in the output code. Fields are read by name, so the order of this
        ' column list has no effect on the file; field order is set only by the OUTPUT lines.
        SQL1 += " tb1.NENDO as tb1_NENDO"
        SQL1 += ",tb1.TCD as tb1_TCD"
        SQL1 += ",tb1.HCD as tb1_HCD"
        SQL1 += ",tb1.NENDO  as tb1_NENDO "
        ' Columns J0011 to J0062 feed record 01; numbers skipped in the sequence, such as J0014,
        ' are not read by this export.
        SQL1 += ",tb1.J0011 as tb1_J0011"
        SQL1 += ",tb1.J0012 as tb1_J0012"
        SQL1 += ",tb1.J0013 as tb1_J0013"
        SQL1 += ",tb1.J0015 as tb1_J0015"
        SQL1 += ",tb1.J0016 as tb1_J0016"
        SQL1 += ",tb1.J0017 as tb1_J0017"
        SQL1 += ",tb1.J0018 as tb1_J0018"
        SQL1 += ",tb1.J0019 as tb1_J0019"
        SQL1 += ",tb1.J0021 as tb1_J0021"
        SQL1 += ",tb1.J0022 as tb1_J0022"
        SQL1 += ",tb1.J0023 as tb1_J0023"
        SQL1 += ",tb1.J0025 as tb1_J0025"
        SQL1 += ",tb1.J0026 as tb1_J0026"
        SQL1 += ",tb1.J0027 as tb1_J0027"
        SQL1 += ",tb1.J0028 as tb1_J0028"
        SQL1 += ",tb1.J0029 as tb1_J0029"
        SQL1 += ",tb1.J0031 as tb1_J0031"
        SQL1 += ",tb1.J0032 as tb1_J0032"
        SQL1 += ",tb1.J0033 as tb1_J0033"
        SQL1 += ",tb1.J0035 as tb1_J0035"
        SQL1 += ",tb1.J0036 as tb1_J0036"
        SQL1 += ",tb1.J0037 as tb1_J0037"
        SQL1 += ",tb1.J0038 as tb1_J0038"
        SQL1 += ",tb1.J0039 as tb1_J0039"
        SQL1 += ",tb1.J0041 as tb1_J0041"
        SQL1 += ",tb1.J0042 as tb1_J0042"
        SQL1 += ",tb1.J0043 as tb1_J0043"
        SQL1 += ",tb1.J0045 as tb1_J0045"
        SQL1 += ",tb1.J0046 as tb1_J0046"
        SQL1 += ",tb1.J0047 as tb1_J0047"
        SQL1 += ",tb1.J0048 as tb1_J0048"
        SQL1 += ",tb1.J0049 as tb1_J0049"
        SQL1 += ",tb1.J0051 as tb1_J0051"
        SQL1 += ",tb1.J0052 as tb1_J0052"
        SQL1 += ",tb1.J0053 as tb1_J0053"
        SQL1 += ",tb1.J0055 as tb1_J0055"
        SQL1 += ",tb1.J0056 as tb1_J0056"
        SQL1 += ",tb1.J0057 as tb1_J0057"
        SQL1 += ",tb1.J0058 as tb1_J0058"
        SQL1 += ",tb1.J0059 as tb1_J0059"
        SQL1 += ",tb1.J0061 as tb1_J0061"
        SQL1 += ",tb1.J0062 as tb1_J0062"
        ' Columns J0071 to J0122 feed record 02.
        SQL1 += ",tb1.J0071 as tb1_J0071"
        SQL1 += ",tb1.J0072 as tb1_J0072"
        SQL1 += ",tb1.J0073 as tb1_J0073"
        SQL1 += ",tb1.J0075 as tb1_J0075"
        SQL1 += ",tb1.J0076 as tb1_J0076"
        SQL1 += ",tb1.J0078 as tb1_J0078"
        SQL1 += ",tb1.J0079 as tb1_J0079"
        SQL1 += ",tb1.J0081 as tb1_J0081"
        SQL1 += ",tb1.J0082 as tb1_J0082"
        SQL1 += ",tb1.J0083 as tb1_J0083"
        SQL1 += ",tb1.J0085 as tb1_J0085"
        SQL1 += ",tb1.J0086 as tb1_J0086"
        SQL1 += ",tb1.J0088 as tb1_J0088"
        SQL1 += ",tb1.J0089 as tb1_J0089"
        SQL1 += ",tb1.J0091 as tb1_J0091"
        SQL1 += ",tb1.J0092 as tb1_J0092"
        SQL1 += ",tb1.J0093 as tb1_J0093"
        SQL1 += ",tb1.J0095 as tb1_J0095"
        SQL1 += ",tb1.J0096 as tb1_J0096"
        SQL1 += ",tb1.J0098 as tb1_J0098"
        SQL1 += ",tb1.J0099 as tb1_J0099"
        SQL1 += ",tb1.J0101 as tb1_J0101"
        SQL1 += ",tb1.J0102 as tb1_J0102"
        SQL1 += ",tb1.J0103 as tb1_J0103"
        SQL1 += ",tb1.J0105 as tb1_J0105"
        SQL1 += ",tb1.J0106 as tb1_J0106"
        SQL1 += ",tb1.J0108 as tb1_J0108"
        SQL1 += ",tb1.J0109 as tb1_J0109"
        SQL1 += ",tb1.J0111 as tb1_J0111"
        SQL1 += ",tb1.J0112 as tb1_J0112"
        SQL1 += ",tb1.J0113 as tb1_J0113"
        SQL1 += ",tb1.J0115 as tb1_J0115"
        SQL1 += ",tb1.J0116 as tb1_J0116"
        SQL1 += ",tb1.J0118 as tb1_J0118"
        SQL1 += ",tb1.J0119 as tb1_J0119"
        SQL1 += ",tb1.J0121 as tb1_J0121"
        SQL1 += ",tb1.J0122 as tb1_J0122"
        ' Columns J0131 to J0193 feed record 03, with J0193 scaled before output.
        SQL1 += ",tb1.J0131 as tb1_J0131"
        SQL1 += ",tb1.J0132 as tb1_J0132"
        SQL1 += ",tb1.J0133 as tb1_J0133"
        SQL1 += ",tb1.J0135 as tb1_J0135"
        SQL1 += ",tb1.J0136 as tb1_J0136"
        SQL1 += ",tb1.J0137 as tb1_J0137"
        SQL1 += ",tb1.J0138 as tb1_J0138"
        SQL1 += ",tb1.J0139 as tb1_J0139"
        SQL1 += ",tb1.J0141 as tb1_J0141"
        SQL1 += ",tb1.J0142 as tb1_J0142"
        SQL1 += ",tb1.J0143 as tb1_J0143"
        SQL1 += ",tb1.J0145 as tb1_J0145"
        SQL1 += ",tb1.J0146 as tb1_J0146"
        SQL1 += ",tb1.J0147 as tb1_J0147"
        SQL1 += ",tb1.J0148 as tb1_J0148"
        SQL1 += ",tb1.J0149 as tb1_J0149"
        SQL1 += ",tb1.J0151 as tb1_J0151"
        SQL1 += ",tb1.J0152 as tb1_J0152"
        SQL1 += ",tb1.J0161 as tb1_J0161"
        SQL1 += ",tb1.J0162 as tb1_J0162"
        SQL1 += ",tb1.J0163 as tb1_J0163"
        SQL1 += ",tb1.J0165 as tb1_J0165"
        SQL1 += ",tb1.J0166 as tb1_J0166"
        SQL1 += ",tb1.J0167 as tb1_J0167"
        SQL1 += ",tb1.J0168 as tb1_J0168"
        SQL1 += ",tb1.J0169 as tb1_J0169"
        SQL1 += ",tb1.J0171 as tb1_J0171"
        SQL1 += ",tb1.J0172 as tb1_J0172"
        SQL1 += ",tb1.J0173 as tb1_J0173"
        SQL1 += ",tb1.J0175 as tb1_J0175"
        SQL1 += ",tb1.J0176 as tb1_J0176"
        SQL1 += ",tb1.J0177 as tb1_J0177"
        SQL1 += ",tb1.J0178 as tb1_J0178"
        SQL1 += ",tb1.J0179 as tb1_J0179"
        SQL1 += ",tb1.J0181 as tb1_J0181"
        SQL1 += ",tb1.J0182 as tb1_J0182"
        SQL1 += ",tb1.J0191 as tb1_J0191"
        SQL1 += ",tb1.J0192 as tb1_J0192"
        SQL1 += ",tb1.J0193 as tb1_J0193"
        ' JISY0914 is the only table in the FROM clause; 保険者マスタ and 報告マスタ appear only in
        ' correlated subqueries, so each JISY0914 row yields at most one output row.
        SQL1 += " from JISY0914 as tb1 "
        ' The two branches differ only in the extra tb1.HCD condition, so a change to the shared
        ' conditions must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Replace doubles single quotes so a year value stays inside its literal. Val turns
            ' the prefecture text into a number, so '13' and '013' both give TCD=13, and
            ' non-numeric text gives TCD=0. The EXISTS keeps only insurers present in 保険者マスタ for
            ' the same prefecture. The scalar subquery keeps rows whose 報告マスタ entry has J_FPD = 1;
            ' a missing entry yields NULL, which drops the row. HCD values 901 to 914 are
            ' excluded.
            SQL1 += " where " & _
        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same conditions plus tb1.HCD equal to Val of the insurer argument, so '0201' selects
            ' HCD 201 and text that Val cannot read selects HCD 0.
            SQL1 += " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
    "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
    "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
    " and   HCD=tb1.HCD)=1" & _
    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Rows come out grouped by prefecture and then insurer. NENDO is not part of the sort, so
        ' when the range covers several years, the order of one insurer's years is left to the
        ' database.
        SQL1 += " ORDER BY TCD ASC , HCD ASC "

        ' Set before any work. Because the Catch rethrows, this value is either replaced by True
        ' at the end or never reaches the caller.
        DJOY0804 = False

        ' Declared outside the Try so Finally can dispose it before deciding whether to delete
        ' gPATH. Every character written is a digit, a minus sign, a space or CR/LF, so each takes
        ' one byte in code page 932. A 1024-character record plus its line break is therefore 1026
        ' bytes.
        Dim angcsv As System.IO.StreamWriter = Nothing
        Try


            ' SJISで書き込む
            Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' Reset at the start of the Try so the count checked in Finally, and added to JISCNT,
            ' covers the rows of this call.
            OUTCNT = 0

            ' 書き込むファイルが既に存在している場合は、上書きする
            angcsv = New System.IO.StreamWriter(gPATH, False, sjisEnc)

            ' SQL実行
            readODBC = dbj.ExecuteSql2(SQL1)

            ' With no matching row the loop is skipped and nothing is written. OUTCNT stays 0, and
            ' Finally deletes the file just created.
            If readODBC.HasRows Then

                ' Read advances the reader and returns False after the last row, which ends the
                ' loop. One iteration writes three records for one JISY0914 row.
                Do Until Not readODBC.Read()

                    ' The implicit conversion of NENDO to Date raises an error for a value that
                    ' cannot be read as a date, which aborts the export through the Catch.
                    Dim 年度tb1 As Date = readODBC("tb1_NENDO")

                    ' 年 receives the last two digits of the year parsed from NENDO using the
                    ' current culture, so a year ending in 23 gives "23".
                    Dim 年 As String
                    Dim 年月日 As Date

                    年月日 = Date.Parse(readODBC("tb1_NENDO"))
                    年 = 年月日.ToString("yy")

                    ' Val drops any non-numeric tail and ToString("00") pads to two digits, so TCD
                    ' 5 becomes "05". A value above 99 would widen the field and shift every later
                    ' column of the record.
                    Dim 都道府 As String = Val(readODBC("tb1_TCD")).ToString("00")
                    '保険者
                    Dim hk As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & readODBC("tb1_HCD") & " and TCD=" & readODBC("tb1_TCD"))
                    ' A lookup result of "0" is treated like an empty one, so the record falls
                    ' back to the current HCD.
                    If hk = "0" Then hk = ""
                    ' The replacement affects only the insurer columns of the output; the DIV
                    ' lookup and the query conditions still use the current HCD.
                    Dim 保険者 As String = If(hk = "", readODBC("tb1_HCD"), hk)
                    ' Produces the three-digit insurer field. HCD 201 with OLDHCD 15 writes "015";
                    ' HCD 201 with OLDHCD 0 or empty writes "201".
                    Dim 広域管理者 As String = Val(保険者).ToString("000")
                    ' The six-digit date field is the day the export runs, not a value from the
                    ' data, so exporting the same data on different days produces different files.
                    Dim 対象年月 As String = System.DateTime.Today.ToString("yyMMdd")


                    ' Reads DIV for the same HCD and TCD, reduces it with Val, and writes it with
                    ' format "0". An empty or non-numeric result writes "0". A value of 10 or more
                    ' writes two characters and lengthens each record of the row by one.
                    Dim ID区分 As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readODBC("tb1_HCD") & " and TCD=" & readODBC("tb1_TCD"))).ToString("0")


                    ' Reads 率 from 基礎率 for this row's NENDO and 区分コード 13, then multiplies by
                    ' 100000000 so eight decimal places survive the whole-number format of the
                    ' first field. A rate of 0.12345678 becomes 12345678, written as
                    ' "0000012345678". The product is held as text, so the sign test and
                    ' Decimal.Parse below both work on a string.
                    Dim 第一号数 As String = Refer2("基礎率", "率", "年度='" & readODBC("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000

                    '介護保険事業状況報告書(旧)
                    'レコード番号：1
                    OUTPUT = ""


                    ' Prefix layout: columns 1-2 hold the two-digit year, 3-4 the prefecture, 5-7
                    ' the insurer, 8-9 the record number, 10-15 the run date, and 16 DIV. Record 1
                    ' builds this prefix inline, except the date (対象年月), from the same sources as
                    ' 年, 都道府, 広域管理者 and ID区分, while records 2 and 3 reuse those variables.
                    ' The three prefixes of one row are expected to match, so a change here must
                    ' also be made there.
                    OUTPUT += Date.Parse(readODBC("tb1_NENDO")).ToString("yy")
                    OUTPUT += Val(readODBC("tb1_TCD")).ToString("00")
                    OUTPUT += Val(保険者).ToString("000")
                    OUTPUT += "01"
                    OUTPUT += 対象年月
                    OUTPUT += Val(Refer2("保険者マスタ", "DIV", "HCD=" & readODBC("tb1_HCD") & " and TCD=" & readODBC("tb1_TCD"))).ToString("0")
                    ' 84 spaces bring the prefix to 100 characters (16 + 84), so the first numeric
                    ' field of each record starts at column 101.
                    OUTPUT += Space(84)

                    ' Each numeric field is 13 characters: "0" or "-" for the sign, then the
                    ' absolute value padded to twelve digits. 42 gives "0000000000042" and -7
                    ' gives "-000000000007". The format rounds any fraction to a whole number, and
                    ' a value longer than twelve digits widens the field.
                    OUTPUT += If(第一号数 >= 0, "0", "-") & Math.Abs(Decimal.Parse(第一号数)).ToString("000000000000")

                    ' Record 01 holds the leading rate plus 42 J columns, 43 fields of 13
                    ' characters, in the order listed. Each field's file position depends on every
                    ' field before it, so inserting or removing a line moves all later fields.
                    OUTPUT += If(readODBC("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0011"))).ToString("000000000000")   '　 'J0011(件数（新規認定）【要支援１】)
                    OUTPUT += If(readODBC("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0012"))).ToString("000000000000")   '　 'J0012(件数（新規認定）【要支援２】)
                    OUTPUT += If(readODBC("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0013"))).ToString("000000000000")   '　 'J0013(件数（新規認定）【要介護１】)
                    OUTPUT += If(readODBC("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0015"))).ToString("000000000000")   '　 'J0015(件数（新規認定）【要介護２】)
                    OUTPUT += If(readODBC("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0016"))).ToString("000000000000")   '　 'J0016(件数（新規認定）【要介護３】)
                    OUTPUT += If(readODBC("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0017"))).ToString("000000000000")   '　 'J0017(件数（新規認定）【要介護４】)
                    OUTPUT += If(readODBC("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0018"))).ToString("000000000000")   '　 'J0018(件数（新規認定）【要介護５】)
                    OUTPUT += If(readODBC("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0019"))).ToString("000000000000")   '　 'J0019(一次判定による仮判定件数【要支援・要介護】)

                    ' The sign test uses late-bound >= on the reader's Object, while Decimal.Parse
                    ' converts the same value through its text form. A column value must therefore
                    ' be readable as a number by both.
                    OUTPUT += If(readODBC("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0021"))).ToString("000000000000")   '　 'J0021(件数(終了・取消【要支援１】)
                    OUTPUT += If(readODBC("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0022"))).ToString("000000000000")   '　 'J0022(件数(終了・取消【要支援２】)
                    OUTPUT += If(readODBC("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0023"))).ToString("000000000000")   '　 'J0023(件数(終了・取消【要介護１】)
                    OUTPUT += If(readODBC("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0025"))).ToString("000000000000")   '　 'J0025(件数(終了・取消【要介護２】)
                    OUTPUT += If(readODBC("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0026"))).ToString("000000000000")   '　 'J0026(件数(終了・取消【要介護３】)
                    OUTPUT += If(readODBC("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0027"))).ToString("000000000000")   '　 'J0027(件数(終了・取消【要介護４】)
                    OUTPUT += If(readODBC("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0028"))).ToString("000000000000")   '　 'J0028(件数(終了・取消【要介護５】)
                    OUTPUT += If(readODBC("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0029"))).ToString("000000000000")   '　 'J0029(件数(終了・取消【要支援・要介護】)
                    OUTPUT += If(readODBC("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0031"))).ToString("000000000000")   '　  'J0031(件数（申請却下）【要支援１】)
                    OUTPUT += If(readODBC("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0032"))).ToString("000000000000")   '　 'J0032(件数（申請却下）【要支援２】)
                    OUTPUT += If(readODBC("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0033"))).ToString("000000000000")   '　 'J0033(件数（申請却下）【要介護１】)
                    OUTPUT += If(readODBC("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0035"))).ToString("000000000000")   '　 'J0035(件数（申請却下）【要介護２】)
                    OUTPUT += If(readODBC("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0036"))).ToString("000000000000")   '　 'J0036(件数（申請却下）【要介護３】)
                    OUTPUT += If(readODBC("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0037"))).ToString("000000000000")   '　 'J0037(件数（申請却下）【要介護４】)
                    OUTPUT += If(readODBC("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0038"))).ToString("000000000000")   '　 'J0038(件数（申請却下）【要介護５】)
                    OUTPUT += If(readODBC("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0039"))).ToString("000000000000")   '　 'J0039(申請却下件数【要支援・要介護】)
                    OUTPUT += If(readODBC("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0041"))).ToString("000000000000")   '　 'J0041(一次判定結果の変更件数【要支援１】)
                    OUTPUT += If(readODBC("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0042"))).ToString("000000000000")   '　 'J0042(一次判定結果の変更件数【要支援２】)
                    OUTPUT += If(readODBC("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0043"))).ToString("000000000000")   '　 'J0043(一次判定結果の変更件数【要介護１】)
                    OUTPUT += If(readODBC("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0045"))).ToString("000000000000")   '　 'J0045(一次判定結果の変更件数【要介護２】)
                    OUTPUT += If(readODBC("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0046"))).ToString("000000000000")   '　 'J0046(一次判定結果の変更件数【要介護３】)
                    OUTPUT += If(readODBC("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0047"))).ToString("000000000000")   '　 'J0047(一次判定結果の変更件数【要介護４】)
                    OUTPUT += If(readODBC("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0048"))).ToString("000000000000")   '　 'J0048(一次判定結果の変更件数【要介護５】)
                    OUTPUT += If(readODBC("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0049"))).ToString("000000000000")   '　 'J0049(一次判定結果の変更件数【要支援・要介護】)
                    OUTPUT += If(readODBC("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0051"))).ToString("000000000000")   '　 'J0051(二次判定結果の変更件数【要支援１】)
                    OUTPUT += If(readODBC("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0052"))).ToString("000000000000")   '　 'J0052(二次判定結果の変更件数【要支援２】)
                    OUTPUT += If(readODBC("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0053"))).ToString("000000000000")   '　 'J0053(二次判定結果の変更件数【要介護１】)
                    OUTPUT += If(readODBC("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0055"))).ToString("000000000000")   '　 'J0055(二次判定結果の変更件数【要介護２】)
                    OUTPUT += If(readODBC("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0056"))).ToString("000000000000")   '　 'J0056(二次判定結果の変更件数【要介護３】)
                    OUTPUT += If(readODBC("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0057"))).ToString("000000000000")   '　 'J0057(二次判定結果の変更件数【要介護４】)
                    OUTPUT += If(readODBC("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0058"))).ToString("000000000000")   '　 'J0058(二次判定結果の変更件数【要介護５】)
                    OUTPUT += If(readODBC("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0059"))).ToString("000000000000")   '　 'J0059(二次判定結果の変更件数【要支援・要介護】)
                    OUTPUT += If(readODBC("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0061"))).ToString("000000000000")   '　 'J0061(不服申立件数【要支援・要介護】)
                    ' J0062 is the last data field of record 01, so columns 101 to 659 are now
                    ' filled.
                    OUTPUT += If(readODBC("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0062"))).ToString("000000000000")   '　 'J0062(不服申立の結果の変更件数【要支援・要介護】)

                    ' 365 spaces bring record 01 to 1024 characters: 100 + 43 × 13 = 659, and 659
                    ' + 365 = 1024. Adding or removing a field requires changing this padding by
                    ' 13 per field.
                    OUTPUT += Space(365)
                    ' Records are separated by CR/LF and accumulated in OUTPUT until all three for
                    ' the row are complete.
                    OUTPUT += vbCrLf

                    '介護保険事業状況報告書(旧)
                    'レコード番号：2
                    OUTPUT += 年
                    OUTPUT += 都道府
                    OUTPUT += 広域管理者
                    OUTPUT += "02"
                    OUTPUT += 対象年月
                    OUTPUT += ID区分
                    OUTPUT += Space(84)


                    ' Record 02 carries 37 fields, J0071 to J0122, and has no leading rate field.
                    OUTPUT += If(readODBC("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0071"))).ToString("000000000000")
                    OUTPUT += If(readODBC("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0072"))).ToString("000000000000")   '　 'J0072(件数（訪問型サービス（事業対象者））【事業】)
                    OUTPUT += If(readODBC("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0073"))).ToString("000000000000")   '　 'J0073(件数（通所型サービス（事業対象者））【事業】)
                    OUTPUT += If(readODBC("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0075"))).ToString("000000000000")   '　 'J0075(種類支給限度基準額管理が月単位であるサービスの利用件数　【事業】)
                    OUTPUT += If(readODBC("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0076"))).ToString("000000000000")   '　 'J0076(日数・回数支給限度基準額管理が月単位であるサービスの利用件数　【事業】)
                    OUTPUT += If(readODBC("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0078"))).ToString("000000000000")   '　 'J0078(総合事業の支給限度基準超過件数　【事業】)
                    OUTPUT += If(readODBC("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0079"))).ToString("000000000000")   '　 'J0079(総合事業の支給限度基準の支給認識件数　【事業】)
                    OUTPUT += If(readODBC("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0081"))).ToString("000000000000")   '　 'J0081(件数(新規認定)【要支援１，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0082"))).ToString("000000000000")   '　 'J0082(件数(新規認定)【要支援１，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0083"))).ToString("000000000000")   '　 'J0083(件数(新規認定)【要支援１，Ｃ】)
                    OUTPUT += If(readODBC("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0085"))).ToString("000000000000")   '　 'J0085(件数(新規認定)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0086"))).ToString("000000000000")   '　 'J0086(件数(新規認定)【要支援２，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0088"))).ToString("000000000000")   '　 'J0088(件数(状態悪化)【要支援１，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0089"))).ToString("000000000000")   '　 'J0089(件数(状態悪化)【要支援１，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0091"))).ToString("000000000000")   '　 'J0091(件数(状態悪化)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0092"))).ToString("000000000000")   '　 'J0092(件数(状態悪化)【要支援２，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0093"))).ToString("000000000000")   '　 'J0093(件数(状態悪化)【要支援２，Ｃ】)
                    OUTPUT += If(readODBC("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0095"))).ToString("000000000000")   '　 'J0095(件数(総合事業類型変更)【要支援１，Ａ】　)
                    OUTPUT += If(readODBC("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0096"))).ToString("000000000000")   '　 'J0096(件数(総合事業類型変更)【要支援１，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0098"))).ToString("000000000000")   '　 'J0098(件数(総合事業類型変更)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0099"))).ToString("000000000000")   '　 'J0099(件数(総合事業類型変更)【要支援２，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0101"))).ToString("000000000000")   '　 'J0101(件数(更新)【要支援１，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0102"))).ToString("000000000000")   '　 'J0102(件数(更新)【要支援１，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0103"))).ToString("000000000000")   '　 'J0103(件数(更新)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0105"))).ToString("000000000000")   '　 'J0105(件数(更新)【要支援２，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0106"))).ToString("000000000000")   '　 'J0106(件数(更新)【要支援２，Ｃ】)
                    OUTPUT += If(readODBC("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0108"))).ToString("000000000000")   '　 'J0108(件数(再調査)【要支援１，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0109"))).ToString("000000000000")   '　 'J0109(件数(再調査)【要支援１，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0111"))).ToString("000000000000")   '　 'J0111(件数(再調査)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0112"))).ToString("000000000000")   '　 'J0112(件数(再調査)【要支援２，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0113"))).ToString("000000000000")   '　 'J0113(件数(再調査)【要支援２，Ｃ】)
                    OUTPUT += If(readODBC("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0115"))).ToString("000000000000")   '　 'J0115(件数(申請却下)【要支援１，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0116"))).ToString("000000000000")   '　 'J0116(件数(申請却下)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0118"))).ToString("000000000000")   '　 'J0118(件数(取消)【要支援１，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0119"))).ToString("000000000000")   '　 'J0119(件数(取消)【要支援１，Ｂ】)
                    OUTPUT += If(readODBC("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0121"))).ToString("000000000000")   '　 'J0121(件数(取消)【要支援２，Ａ】)
                    OUTPUT += If(readODBC("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0122"))).ToString("000000000000")   '　 'J0122(件数(取消)【要支援２，Ｂ】)

                    ' 100 + 37 × 13 = 581, and 581 + 443 = 1024, which keeps record 02 the same
                    ' length as record 01.
                    OUTPUT += Space(443)
                    OUTPUT += vbCrLf

                    '介護保険事業状況報告書(旧)
                    'レコード番号：3
                    OUTPUT += 年
                    OUTPUT += 都道府
                    OUTPUT += 広域管理者
                    OUTPUT += "03"
                    OUTPUT += 対象年月
                    OUTPUT += ID区分
                    OUTPUT += Space(84)

                    ' Record 03 carries 39 fields, J0131 to J0193.
                    OUTPUT += If(readODBC("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0131"))).ToString("000000000000")                                   '　 'J0131(件数(新規認定)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0132"))).ToString("000000000000")                                   '　 'J0132(件数(状態悪化)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0133"))).ToString("000000000000")                                   '　 'J0133(件数(更新)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0135"))).ToString("000000000000")                                   '　 'J0135(件数(申請却下)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0136"))).ToString("000000000000")                                   '　 'J0136(件数(取消)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0137"))).ToString("000000000000")                                   '　 'J0137(件数(要医療)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0138"))).ToString("000000000000")                                   '　 'J0138(件数(指定医療機関等入院)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0139"))).ToString("000000000000")                                   '　 'J0139(件数(精神科疾患)【事業対象】) 
                    OUTPUT += If(readODBC("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0141"))).ToString("000000000000")                                   '　 'J0141(件数(新規認定)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0142"))).ToString("000000000000")                                   '　 'J0142(件数(新規認定)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0143"))).ToString("000000000000")                                   '　 'J0143(件数(新規認定)【要介護１，Ｃ】) 
                    OUTPUT += If(readODBC("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0145"))).ToString("000000000000")                                   '　 'J0145(件数(状態悪化)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0146"))).ToString("000000000000")                                   '　 'J0146(件数(状態悪化)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0147"))).ToString("000000000000")                                   '　 'J0147(件数(状態悪化)【要介護１，Ｃ】) 
                    OUTPUT += If(readODBC("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0148"))).ToString("000000000000")                                   '　 'J0148(件数(総合事業類型変更)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0149"))).ToString("000000000000")                                   '　 'J0149(件数(総合事業類型変更)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0151"))).ToString("000000000000")                                   '　 'J0151(件数(更新)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0152"))).ToString("000000000000")                                   '　 'J0152(件数(更新)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0161"))).ToString("000000000000")                                   '　 'J0161(件数(再調査)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0162"))).ToString("000000000000")                                   '　 'J0162(件数(再調査)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0163"))).ToString("000000000000")                                   '　 'J0163(件数(再調査)【要介護１，Ｃ】) 
                    OUTPUT += If(readODBC("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0165"))).ToString("000000000000")                                   '　 'J0165(件数(申請却下)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0166"))).ToString("000000000000")                                   '　 'J0166(件数(申請却下)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0167"))).ToString("000000000000")                                   '　 'J0167(件数(申請却下)【要介護１，Ｃ】) 
                    OUTPUT += If(readODBC("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0168"))).ToString("000000000000")                                   '　 'J0168(件数(取消)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0169"))).ToString("000000000000")                                   '　 'J0169(件数(取消)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0171"))).ToString("000000000000")                                   '　 'J0171(件数(要医療)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0172"))).ToString("000000000000")                                   '　 'J0172(件数(要医療)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0173"))).ToString("000000000000")                                   '　 'J0173(件数(要医療)【要介護１，Ｃ】) 
                    OUTPUT += If(readODBC("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0175"))).ToString("000000000000")                                   '　 'J0175(件数(指定医療機関等入院)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0176"))).ToString("000000000000")                                   '　 'J0176(件数(指定医療機関等入院)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0177"))).ToString("000000000000")                                   '　 'J0177(件数(指定医療機関等入院)【要介護１，Ｃ】) 
                    OUTPUT += If(readODBC("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0178"))).ToString("000000000000")                                   '　 'J0178(件数(精神科疾患)【要介護１，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0179"))).ToString("000000000000")                                   '　 'J0179(件数(精神科疾患)【要介護１，Ｂ】) 
                    OUTPUT += If(readODBC("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0181"))).ToString("000000000000")                                   '　 'J0181(件数(新規認定)【要介護２，Ａ】) 
                    OUTPUT += If(readODBC("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0182"))).ToString("000000000000")                                   '　 'J0182(件数(新規認定)【要介護２，Ｂ】) 

                    OUTPUT += If(readODBC("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0191"))).ToString("000000000000")
                    OUTPUT += If(readODBC("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0192"))).ToString("000000000000")                                   '　 'J0192(審査判定不要の件数　) 
                    ' Unlike the other columns, J0193 is multiplied by 100000000 before
                    ' Decimal.Parse, keeping eight decimal places as the rate in record 01 does.
                    ' 0.5 becomes 50000000, written as "0000050000000". The sign test reads the
                    ' unscaled value, which has the same sign.
                    OUTPUT += If(readODBC("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(readODBC("tb1_J0193") * 100000000)).ToString("000000000000")                                   '　 'J0193(要介護度別対象者数　)

                    ' 100 + 39 × 13 = 607, and 607 + 417 = 1024.
                    OUTPUT += Space(417)
                    OUTPUT += vbCrLf
                    ' 取得結果をファイルに書き込む
                    angcsv.Write(OUTPUT)
                    ' OUTCNT counts JISY0914 rows, not records, so a count of 5 means 15 records
                    ' in the file. It is incremented only after the write, so a row that fails
                    ' during conversion is not counted.
                    OUTCNT += 1
                Loop

            End If

            ' Closing flushes the buffered text to gPATH before Finally checks the count. Dispose
            ' in Finally covers the path where an exception skipped this line.
            angcsv.Close()


        Catch ex As Exception
            ' The message gains the function name as a prefix, and the original exception is kept
            ' as InnerException. Finally still runs before the exception leaves the function.
            Throw New Exception("DJOY0804 " & ex.Message, ex)

        Finally
            ' Disposing before the delete releases this writer's handle on gPATH, which
            ' File.Delete needs.
            If angcsv IsNot Nothing Then angcsv.Dispose()
            ' When no row was written, any file at gPATH is removed, so an empty result leaves no
            ' file rather than an empty one. This also happens when an exception occurs before the
            ' first row is written. After an exception later in the loop, the rows already written
            ' stay in the file.
            If OUTCNT = 0 And IO.File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                ' JISCNT is not reset here, so it accumulates row counts across calls, including
                ' rows written before an exception.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed last, and only when ExecuteSql2 returned one.
            If Not readODBC Is Nothing Then
                readODBC.Dispose()
            End If

        End Try

        ' Reached only when the Try completed, because the Catch rethrows every exception.
        DJOY0804 = True

    End Function

End Class
