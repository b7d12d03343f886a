' Exports one fiscal-year range of JISY061 figures for a prefecture, or for one insurer in it, to
' a fixed-width Shift_JIS text file. DJOY0501H builds the query and reads the rows through
' dbj.ExecuteSql2 in TCD and HCD order. Each row becomes two lines, record type 01 and then 02,
' and each line is 1024 characters while every field keeps its width. Both lines start with the
' same 100-character header, followed by 13-character signed amounts and space padding. Per-row
' lookups in 保険者マスタ through Refer and Refer2 supply a replacement insurer code and a one-digit
' DIV. OUTCNT counts the rows written in this call and is added to JISCNT, while an output file
' that received no rows is deleted.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.IO     'ファイル出力libを指定 
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Security.Cryptography

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the file at gPATH for fiscal years g開始年度 to g終了年度 in the prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' and narrows the output to one insurer when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not empty. It returns True after
    ''' a normal run. Any failure inside the Try is rethrown as an exception instead of returning
    ''' False.
    ''' </summary>
    Public Function DJOY0501H(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader and writer are declared outside the Try so that the Finally block can close
        ' them on both the success path and the failure path.
        Dim objDR As OdbcDataReader = Nothing
        Dim sw As System.IO.StreamWriter = Nothing
        Dim SQL As String = ""
        Dim wLine As String = ""
        DJOY0501H = False

        ' Every column is aliased with a tb1_ prefix, and the row loop reads each value back by
        ' that alias name. A column added here must be read under the same alias, or the lookup by
        ' name fails at run time.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0013 as tb1_J0013"
        SQL += ",tb1.J0016 as tb1_J0016"
        SQL += ",tb1.J0021 as tb1_J0021"
        SQL += ",tb1.J0022 as tb1_J0022"
        SQL += ",tb1.J0023 as tb1_J0023"
        SQL += ",tb1.J0026 as tb1_J0026"
        SQL += ",tb1.J0032 as tb1_J0032"
        SQL += ",tb1.J0042 as tb1_J0042"
        SQL += ",tb1.J0051 as tb1_J0051"
        SQL += ",tb1.J0052 as tb1_J0052"
        SQL += ",tb1.J0053 as tb1_J0053"
        SQL += ",tb1.J0056 as tb1_J0056"
        SQL += ",tb1.J0061 as tb1_J0061"
        SQL += ",tb1.J0062 as tb1_J0062"
        SQL += ",tb1.J0063 as tb1_J0063"
        SQL += ",tb1.J0066 as tb1_J0066"
        SQL += ",tb1.J0071 as tb1_J0071"
        SQL += ",tb1.J0072 as tb1_J0072"
        SQL += ",tb1.J0073 as tb1_J0073"
        SQL += ",tb1.J0076 as tb1_J0076"
        SQL += ",tb1.J0081 as tb1_J0081"
        SQL += ",tb1.J0082 as tb1_J0082"
        SQL += ",tb1.J0083 as tb1_J0083"
        SQL += ",tb1.J0086 as tb1_J0086"
        SQL += ",tb1.J0091 as tb1_J0091"
        SQL += ",tb1.J0092 as tb1_J0092"
        SQL += ",tb1.J0093 as tb1_J0093"
        SQL += ",tb1.J0096 as tb1_J0096"
        SQL += ",tb1.J0101 as tb1_J0101"
        SQL += ",tb1.J0102 as tb1_J0102"
        SQL += ",tb1.J0103 as tb1_J0103"
        SQL += ",tb1.J0106 as tb1_J0106"
        SQL += ",tb1.J0111 as tb1_J0111"
        SQL += ",tb1.J0112 as tb1_J0112"
        SQL += ",tb1.J0113 as tb1_J0113"
        SQL += ",tb1.J0114 as tb1_J0114"
        SQL += ",tb1.J0115 as tb1_J0115"
        SQL += ",tb1.J0121 as tb1_J0121"
        SQL += ",tb1.J0122 as tb1_J0122"
        SQL += ",tb1.J0123 as tb1_J0123"
        SQL += ",tb1.J0124 as tb1_J0124"
        SQL += ",tb1.J0125 as tb1_J0125"
        SQL += ",tb1.J0132 as tb1_J0132"
        SQL += ",tb1.J0142 as tb1_J0142"
        SQL += ",tb1.J0151 as tb1_J0151"
        SQL += ",tb1.J0152 as tb1_J0152"
        SQL += ",tb1.J0153 as tb1_J0153"
        SQL += ",tb1.J0154 as tb1_J0154"
        SQL += ",tb1.J0155 as tb1_J0155"
        SQL += ",tb1.J0161 as tb1_J0161"
        SQL += ",tb1.J0162 as tb1_J0162"
        SQL += ",tb1.J0163 as tb1_J0163"
        SQL += ",tb1.J0164 as tb1_J0164"
        SQL += ",tb1.J0165 as tb1_J0165"
        SQL += ",tb1.J0171 as tb1_J0171"
        SQL += ",tb1.J0172 as tb1_J0172"
        SQL += ",tb1.J0173 as tb1_J0173"
        SQL += ",tb1.J0174 as tb1_J0174"
        SQL += ",tb1.J0175 as tb1_J0175"
        SQL += ",tb1.J0181 as tb1_J0181"
        SQL += ",tb1.J0182 as tb1_J0182"
        SQL += ",tb1.J0183 as tb1_J0183"
        SQL += ",tb1.J0184 as tb1_J0184"
        SQL += ",tb1.J0185 as tb1_J0185"
        SQL += ",tb1.J0191 as tb1_J0191"
        SQL += ",tb1.J0192 as tb1_J0192"
        SQL += ",tb1.J0193 as tb1_J0193"
        SQL += ",tb1.J0194 as tb1_J0194"
        SQL += ",tb1.J0195 as tb1_J0195"
        SQL += ",tb1.J0201 as tb1_J0201"
        SQL += ",tb1.J0202 as tb1_J0202"
        SQL += ",tb1.J0203 as tb1_J0203"
        SQL += ",tb1.J0204 as tb1_J0204"
        SQL += ",tb1.J0205 as tb1_J0205"

        ' JISY061 is the only table in the select list. The insurer master and the report master
        ' are consulted only inside the WHERE conditions.
        SQL += " from JISY061 as tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture. Any other
        ' value adds an HCD equality filter in the Else branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            SQL += " where "
            ' BETWEEN includes both bounds, so a start and end year that are equal select that
            ' single year. SqlText2 formats each bound before it is placed in the SQL text.
            SQL += " tb1.NENDO between " & SqlText2(g開始年度) & " and " & SqlText2(g終了年度) & " "
            SQL += "  and "
            ' Long.Parse turns the prefecture code into a bare number, so "07" becomes 7 in the
            ' SQL. An empty or non-numeric code throws here, before the Try, so the exception does
            ' not carry the DJOY0501H prefix. A row qualifies only if it has a matching 保険者マスタ
            ' entry, its 報告マスタ J_FPD equals 1, its HCD is not one of the codes 901 to 914, and its
            ' DIV is 1.
            SQL += " tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                   "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
                   " and   tb1.DIV=01"
        Else
            ' The conditions match the branch above, apart from the added single-insurer filter.
            SQL += " where "
            SQL += " tb1.NENDO between " & SqlText2(g開始年度) & " and " & SqlText2(g終了年度) & " "
            SQL += "  and "
            ' The insurer number is parsed the same way as the prefecture code, so "012" is
            ' compared as 12. A non-numeric value throws before the Try starts.
            SQL += " tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & _
                   " and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                   "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and   tb1.DIV=01 "
        End If

        ' Sorting by TCD and then HCD keeps each insurer's years together and fixes the order of
        ' the lines in the file.
        SQL += " ORDER BY TCD ASC , HCD ASC "

        Try

            ' OUTCNT is reset before any other step because the Finally block uses it to choose
            ' between deleting the file and adding to JISCNT. A count left over from an earlier
            ' call would keep an empty file and add stale rows to the total.
            OUTCNT = 0
            ' Passing False as the append flag overwrites any existing file at gPATH. Code page
            ' 932 writes Shift_JIS, so the Japanese-free fixed-width fields stay one byte per
            ' character. The file is created before the query runs, so it exists even when no rows
            ' come back, until the Finally block removes it.
            sw = New System.IO.StreamWriter(gPATH, False, System.Text.Encoding.GetEncoding(932))
            ' The reader is kept open for the whole loop, and each row triggers further master
            ' lookups while it is still open.
            objDR = dbj.ExecuteSql2(SQL)
            ' When the query returns no rows, the loop is skipped and OUTCNT stays 0, so the empty
            ' file is deleted in the Finally block.
            If objDR.HasRows Then

                ' Each pass handles one JISY061 row and appends exactly two lines to the file.
                Do While objDR.Read = True

                    '更新対象のみ
                    Dim wHCD As String
                    Dim wNENDO As Date

                    wNENDO = objDR("tb1_NENDO")


                    ' The insurer code printed in both headers can differ from the stored HCD.
                    ' When 保険者マスタ holds an earlier code in OLDHCD, that earlier code is written
                    ' instead.
                    Dim cOLDHCD As String
                    ' The lookup keys on the current HCD and TCD values of the row, which are
                    ' concatenated into the condition text.
                    cOLDHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & objDR("tb1_HCD") & " and TCD=" & objDR("tb1_TCD"))
                    ' An OLDHCD of "0" means the insurer has no earlier code, so it is treated the
                    ' same as an empty result.
                    If cOLDHCD = "0" Then cOLDHCD = ""
                    ' For example, a stored HCD of 15 with OLDHCD 203 prints 203, and with OLDHCD
                    ' "0" it prints 015. The DIV lookups below still use the stored HCD, not this
                    ' value.
                    wHCD = If(cOLDHCD <> "", cOLDHCD, objDR("tb1_HCD"))

                    '１レコード目作成
                    wLine = ""
                    ' The header is year(2) + TCD(2) + HCD(3) + record type(2) + run date(6) +
                    ' DIV(1) = 16 characters, and the 84 spaces below bring it to 100. The year
                    ' comes from the NENDO date of the row, so a 2019 date gives "19".
                    wLine += Date.Parse(objDR("tb1_NENDO")).ToString("yy")
                    ' Val pads the prefecture number to two digits, so 7 becomes "07".
                    wLine += Val(objDR("tb1_TCD")).ToString("00")
                    ' The insurer code is padded to three digits, so 15 becomes "015". A code of
                    ' four or more digits would widen the header and shift every later column.
                    wLine += Val(wHCD).ToString("000")
                    ' Record type 01 marks the first of the two lines for this row.
                    wLine += "01"
                    ' This is the date the file is written, not a value from the data, so
                    ' rerunning on another day changes every header.
                    wLine += Date.Today.ToString("yyMMdd")
                    ' Val converts the DIV lookup result to a number, and a non-numeric result
                    ' becomes 0. The "0" format then prints it as a single digit, assuming DIV
                    ' stays below 10.
                    wLine += Val(Refer2("保険者マスタ", "DIV", "HCD=" & objDR("tb1_HCD") & " and TCD=" & objDR("tb1_TCD"))).ToString("0")
                    ' This padding fills the header out to exactly 100 characters.
                    wLine += Space(84)
                    '（事）年休短期保険制度
                    wLine += If(objDR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0011"))).ToString("000000000000"))
                    '（事）年休国保
                    wLine += If(objDR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0012"))).ToString("000000000000"))
                    '（事）年休退職者医療
                    wLine += If(objDR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0013"))).ToString("000000000000"))
                    '（事）年休合　計
                    wLine += If(objDR("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0016"))).ToString("000000000000"))
                    '（事）医療国保本人（一般）
                    wLine += If(objDR("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0021"))).ToString("000000000000"))
                    '（事）医療国保本人（退職）
                    wLine += If(objDR("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0022"))).ToString("000000000000"))
                    '（事）医療国保家族（一般）
                    wLine += If(objDR("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0023"))).ToString("000000000000"))
                    '（事）医療国保家族（退職）
                    wLine += If(objDR("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0026"))).ToString("000000000000"))
                    '（事）医療国保　計
                    wLine += If(objDR("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0032"))).ToString("000000000000"))
                    '（事）医療退職者医療　計
                    wLine += If(objDR("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0042"))).ToString("000000000000"))
                    '（事）医療老人医療　県平均
                    wLine += If(objDR("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0051"))).ToString("000000000000"))
                    '（事）医療老人医療　県個別
                    wLine += If(objDR("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0052"))).ToString("000000000000"))
                    '（事）医療老人医療　入院時食事療養費
                    wLine += If(objDR("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0053"))).ToString("000000000000"))
                    '（事）医療老人医療　計
                    wLine += If(objDR("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0056"))).ToString("000000000000"))
                    '（支）年休地域支援事業（健診等）
                    wLine += If(objDR("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0061"))).ToString("000000000000"))
                    '（支）年休地域支援事業（その他）
                    wLine += If(objDR("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0062"))).ToString("000000000000"))
                    '（支）年休保健施設型
                    wLine += If(objDR("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0063"))).ToString("000000000000"))
                    '（支）年休　計
                    wLine += If(objDR("tb1_J0066") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0066"))).ToString("000000000000"))
                    '（支）医療国保地域支援事業（健診等）
                    wLine += If(objDR("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0071"))).ToString("000000000000"))
                    '（支）医療国保地域支援事業（その他）
                    wLine += If(objDR("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0072"))).ToString("000000000000"))
                    '（支）医療国保保健施設型
                    wLine += If(objDR("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0073"))).ToString("000000000000"))
                    '（支）医療国保　計
                    wLine += If(objDR("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0076"))).ToString("000000000000"))
                    '（支）医療退職者医療　計
                    wLine += If(objDR("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0081"))).ToString("000000000000"))
                    '（支）医療老人医療　県平均
                    wLine += If(objDR("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0082"))).ToString("000000000000"))
                    '（支）医療老人医療　県個別
                    wLine += If(objDR("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0083"))).ToString("000000000000"))
                    '（支）医療老人医療　入院時食事療養費
                    wLine += If(objDR("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0086"))).ToString("000000000000"))
                    '（支）医療老人医療　計
                    wLine += If(objDR("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0091"))).ToString("000000000000"))
                    '（支）年休　計
                    wLine += If(objDR("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0092"))).ToString("000000000000"))
                    '（支）医療　計
                    wLine += If(objDR("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0093"))).ToString("000000000000"))
                    '（支）総　計
                    wLine += If(objDR("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0096"))).ToString("000000000000"))
                    '（保）保険料収納額（現年度）
                    wLine += If(objDR("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0101"))).ToString("000000000000"))
                    '（保）保険料軽減額
                    wLine += If(objDR("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0102"))).ToString("000000000000"))
                    '（保）保険料収納額（滞納繰越分） 
                    wLine += If(objDR("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0103"))).ToString("000000000000"))
                    '（保）保険料収納額 計
                    wLine += If(objDR("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0106"))).ToString("000000000000"))

                    ' Record 01 holds 34 amounts of 13 characters each, which is 442 characters.
                    ' Adding the 100-character header gives 542, and these 482 spaces make the
                    ' line exactly 1024 characters. Adding or removing an amount requires changing
                    ' this padding by 13 per field.
                    wLine += Space(482)
                    '改行
                    wLine += vbCrLf
                    '２レコード目作成
                    wLine += Date.Parse(objDR("tb1_NENDO")).ToString("yy")
                    ' Record 02 repeats the same header layout as record 01, except for the type
                    ' code on the line below.
                    wLine += Val(objDR("tb1_TCD")).ToString("00")
                    ' The same replacement insurer code is used, so both lines of a row always
                    ' carry identical identity fields.
                    wLine += Val(wHCD).ToString("000")
                    ' Record type 02 marks the second line for this row.
                    wLine += "02"
                    ' The date is read again, so a run that crosses midnight can stamp the two
                    ' lines of one row with different dates.
                    wLine += Date.Today.ToString("yyMMdd")
                    ' This DIV lookup uses the same condition as record 01 and is queried again
                    ' for this line.
                    wLine += Val(Refer2("保険者マスタ", "DIV", "HCD=" & objDR("tb1_HCD") & " and TCD=" & objDR("tb1_TCD"))).ToString("0")
                    ' This padding brings the second header to exactly 100 characters.
                    wLine += Space(84)
                    '（保）保険料滞納額（現年度）
                    wLine += If(objDR("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0111"))).ToString("000000000000"))
                    '（保）保険料滞納繰越額（滞納繰越分）
                    wLine += If(objDR("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0112"))).ToString("000000000000"))
                    '（保）保険料滞納額 計
                    wLine += If(objDR("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0113"))).ToString("000000000000"))
                    '（保）保険料還付額（現年度）
                    wLine += If(objDR("tb1_J0114") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0114"))).ToString("000000000000"))
                    '（保）保険料還付額（滞納繰越分）
                    wLine += If(objDR("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0115"))).ToString("000000000000"))
                    '（保）保険料収入未済額（現年度）
                    wLine += If(objDR("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0121"))).ToString("000000000000"))
                    '（保）保険料滞繰越額（滞納繰越分）
                    wLine += If(objDR("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0122"))).ToString("000000000000"))
                    '（保）保険料収入未済額 計 
                    wLine += If(objDR("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0123"))).ToString("000000000000"))

                    'Add FullWebCommonPart 後期高齢者納付金第2.5.13号 S 2020/02/21
                    '（広）医療後期立替　イロハ
                    wLine += If(objDR("tb1_J0124") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0124"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0124"))).ToString("000000000000"))
                    '（広）医療後期立替　二
                    wLine += If(objDR("tb1_J0125") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0125"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0125"))).ToString("000000000000"))
                    'Add FullWebCommonPart 後期高齢者納付金第2.5.13号 E 2020/02/21

                    '（広）後期保健事業　計
                    wLine += If(objDR("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0132"))).ToString("000000000000"))
                    '（広）葬祭費　計
                    wLine += If(objDR("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0142"))).ToString("000000000000"))
                    '（広）療養給付費　療養給付費　乳幼児
                    wLine += If(objDR("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0151"))).ToString("000000000000"))
                    '（広）療養給付費　療養給付費　イロハ
                    wLine += If(objDR("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0152"))).ToString("000000000000"))
                    '（広）療養給付費　療養給付費　二
                    wLine += If(objDR("tb1_J0153") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0153"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0153"))).ToString("000000000000"))
                    '（広）療養給付費　療養費　イロハ
                    wLine += If(objDR("tb1_J0154") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0154"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0154"))).ToString("000000000000"))
                    '（広）療養給付費　療養費　二
                    wLine += If(objDR("tb1_J0155") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0155"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0155"))).ToString("000000000000"))
                    '（広）療養給付費　訪問看護イロハ
                    wLine += If(objDR("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0161"))).ToString("000000000000"))
                    '（広）療養給付費　訪問看護二
                    wLine += If(objDR("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0162"))).ToString("000000000000"))
                    '（広）療養給付費　移送費（移送費）イロハ
                    wLine += If(objDR("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0163"))).ToString("000000000000"))
                    '（広）療養給付費　移送費（移送費）二
                    wLine += If(objDR("tb1_J0164") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0164"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0164"))).ToString("000000000000"))
                    '（広）療養給付費　移送費（現金給付　葬祭給付費　イロハ
                    wLine += If(objDR("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0165"))).ToString("000000000000"))
                    '（後）療養給付費　移送費（現金給付　現金給付　イロハ）二
                    wLine += If(objDR("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0171"))).ToString("000000000000"))
                    '（後）療養給付費　移送費（現金給付　現金給付　イロハ）二
                    wLine += If(objDR("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0172"))).ToString("000000000000"))
                    '（後）療養給付費　居宅サービス給付費等
                    wLine += If(objDR("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0173"))).ToString("000000000000"))
                    '（後）療養給付費　証明書等発行手数料
                    wLine += If(objDR("tb1_J0174") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0174"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0174"))).ToString("000000000000"))
                    '（後）療養給付費　計
                    wLine += If(objDR("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0175"))).ToString("000000000000"))
                    '（後）審査支払手数料及び振込手数料
                    wLine += If(objDR("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0181"))).ToString("000000000000"))
                    '（後）高額医療費　うちボランティア経費（高額医療費）
                    wLine += If(objDR("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0182"))).ToString("000000000000"))
                    '（後）高額医療費　高額療養費イロハ
                    wLine += If(objDR("tb1_J0183") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0183"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0183"))).ToString("000000000000"))
                    '（後）高額医療費　高額療養費二
                    wLine += If(objDR("tb1_J0184") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0184"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0184"))).ToString("000000000000"))
                    '（後）高額医療費　支払手数料（高額医療費）
                    wLine += If(objDR("tb1_J0185") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0185"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0185"))).ToString("000000000000"))
                    '（後）保健事業（健診等事業）防衛費（その他保健事業）
                    wLine += If(objDR("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0191"))).ToString("000000000000"))
                    '（後）還付金等　療養給付費（公費）
                    wLine += If(objDR("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0192"))).ToString("000000000000"))
                    '（後）還付金等　還付金・支払資金繰替額
                    wLine += If(objDR("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0193"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0193"))).ToString("000000000000"))
                    '（後）還付金等　高額医療費（公費）
                    wLine += If(objDR("tb1_J0194") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0194"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0194"))).ToString("000000000000"))

                    '（後）還付金等　計
                    wLine += If(objDR("tb1_J0195") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0195"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0195"))).ToString("000000000000"))
                    '（後）計
                    wLine += If(objDR("tb1_J0201") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0201"))).ToString("000000000000"))
                    '（保）保険料還付金
                    wLine += If(objDR("tb1_J0202") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0202"))).ToString("000000000000"))
                    '（前）前期高齢者　納付金等
                    wLine += If(objDR("tb1_J0203") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0203"))).ToString("000000000000"))
                    '（前）前期高齢者　計
                    wLine += If(objDR("tb1_J0204") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0204"))).ToString("000000000000"))
                    '総　計
                    wLine += If(objDR("tb1_J0205") >= 0, "0" & Math.Abs(Decimal.Parse(objDR("tb1_J0205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objDR("tb1_J0205"))).ToString("000000000000"))

                    ' Record 02 holds 42 amounts of 13 characters, which is 546 characters. The
                    ' header makes 646, and these 378 spaces make the line exactly 1024
                    ' characters. Each amount written above follows the same rule: a non-negative
                    ' value gets "0" and a negative value gets "-", followed by the absolute value
                    ' in 12 digits. For example, 1234 becomes 0000000001234 and -1234 becomes
                    ' -000000001234. Fractions are rounded, and a magnitude of 10^12 or more
                    ' widens the field.
                    wLine += Space(378)

                    '改行
                    wLine += vbCrLf

                    ' Both lines are written together only after both have been built. A row whose
                    ' values fail to convert therefore leaves nothing of itself in the file.
                    sw.Write(wLine)

                    ' OUTCNT counts rows, not lines, so three rows produce six lines and a count
                    ' of 3.
                    OUTCNT += 1

                Loop


            End If
            ' The writer is flushed and closed here. The call to Close in the Finally block then
            ' repeats it, which is harmless on an already closed writer.
            sw.Close()
            ' Jumping out of the Try still runs the Finally block before control reaches pass1.
            GoTo pass1
        Catch Exc As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Because of this, callers see a failure as an exception, never
            ' as a False result.
            Throw New Exception("DJOY0501H " & Exc.Message, Exc)

        Finally

            ' On the failure path, this Close is the one that releases the file handle, so that
            ' the File.Delete below can remove the file.
            If Not sw Is Nothing Then
                sw.Close()
            End If
            ' This block runs after a success and after a failure alike. A run that writes no rows
            ' deletes the file. Any run that wrote at least one row keeps the file and adds its
            ' row count to JISCNT, even if an exception occurred partway through.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' The reader is disposed last, after the file bookkeeping, and its reference is
            ' cleared so nothing reuses it.
            If Not objDR Is Nothing Then
                objDR.Dispose()
                objDR = Nothing
            End If

        End Try
' This label is reached only after a normal completion, because the failure path leaves the method
' through the exception thrown in the Catch block.
pass1:

        ' The False set at the start is overwritten here, so a call that returns at all returns
        ' True.
        DJOY0501H = True
    End Function

End Class
