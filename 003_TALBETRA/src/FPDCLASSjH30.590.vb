' Exports rows of JISY08K7 to a fixed-width Shift-JIS text file, turning each selected row into a
' record of three lines tagged with data-kind codes 01, 02 and 03. DJOY070311 builds one filtered
' query and reads its rows through an ODBC reader. For each row it calls Refer and Refer2 to fetch
' the OLDHCD and DIV columns of 保険者マスタ and a rate from 基礎率, then writes the record. OUTCNT is
' reset at the start and counted per record; on exit it decides whether the file is deleted or its
' count is added to JISCNT. Option Strict Off lets reader values be compared to 0, multiplied and
' assigned to strings without explicit casts.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    Inherits FPDCLASS

    ''' <summary>
    ''' Writes every matching row for the inclusive year range g開始年度 to g終了年度, prefecture
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and kind gKBN to gPATH, overwriting any existing file. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' exports all insurers of the prefecture; otherwise only that one insurer is exported. The
    ''' caller sees True or an exception, because the method never returns with the False it sets
    ''' first.
    ''' </summary>
    Public Function DJOY070311(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before it disposes it.
        Dim OdbcDR As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Collects all three lines of the current record, so the whole record goes out in a single
        ' write.
        Dim W1 As String = ""

        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"

        SQL = SQL & ",tb1.NENDO  as tb1_NENDO "
        ' These 43 J columns feed the first line (kind 01), in the same order as the fields
        ' written below. The reader looks columns up by alias, so a column dropped here but still
        ' read below makes Item throw at run time.
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J0022 as tb1_J0022"
        SQL = SQL & ",tb1.J0023 as tb1_J0023"
        SQL = SQL & ",tb1.J0025 as tb1_J0025"
        SQL = SQL & ",tb1.J0026 as tb1_J0026"
        SQL = SQL & ",tb1.J0027 as tb1_J0027"
        SQL = SQL & ",tb1.J0028 as tb1_J0028"
        SQL = SQL & ",tb1.J0029 as tb1_J0029"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0035 as tb1_J0035"
        SQL = SQL & ",tb1.J0036 as tb1_J0036"
        SQL = SQL & ",tb1.J0037 as tb1_J0037"
        SQL = SQL & ",tb1.J0038 as tb1_J0038"
        SQL = SQL & ",tb1.J0039 as tb1_J0039"
        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0045 as tb1_J0045"
        SQL = SQL & ",tb1.J0046 as tb1_J0046"
        SQL = SQL & ",tb1.J0047 as tb1_J0047"
        SQL = SQL & ",tb1.J0048 as tb1_J0048"
        SQL = SQL & ",tb1.J0049 as tb1_J0049"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0055 as tb1_J0055"
        SQL = SQL & ",tb1.J0056 as tb1_J0056"
        SQL = SQL & ",tb1.J0057 as tb1_J0057"
        SQL = SQL & ",tb1.J0058 as tb1_J0058"
        SQL = SQL & ",tb1.J0059 as tb1_J0059"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0063 as tb1_J0063"

        ' These 38 columns feed the second line (kind 02), in the same order as written.
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0075 as tb1_J0075"
        SQL = SQL & ",tb1.J0076 as tb1_J0076"
        SQL = SQL & ",tb1.J0078 as tb1_J0078"
        SQL = SQL & ",tb1.J0079 as tb1_J0079"
        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0085 as tb1_J0085"
        SQL = SQL & ",tb1.J0086 as tb1_J0086"
        SQL = SQL & ",tb1.J0088 as tb1_J0088"
        SQL = SQL & ",tb1.J0089 as tb1_J0089"
        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0093 as tb1_J0093"
        SQL = SQL & ",tb1.J0095 as tb1_J0095"
        SQL = SQL & ",tb1.J0096 as tb1_J0096"
        SQL = SQL & ",tb1.J0098 as tb1_J0098"
        SQL = SQL & ",tb1.J0099 as tb1_J0099"
        SQL = SQL & ",tb1.J0101 as tb1_J0101"
        SQL = SQL & ",tb1.J0102 as tb1_J0102"
        SQL = SQL & ",tb1.J0103 as tb1_J0103"
        SQL = SQL & ",tb1.J0105 as tb1_J0105"
        SQL = SQL & ",tb1.J0106 as tb1_J0106"
        SQL = SQL & ",tb1.J0108 as tb1_J0108"
        SQL = SQL & ",tb1.J0109 as tb1_J0109"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0112 as tb1_J0112"
        SQL = SQL & ",tb1.J0113 as tb1_J0113"
        SQL = SQL & ",tb1.J0115 as tb1_J0115"
        SQL = SQL & ",tb1.J0116 as tb1_J0116"
        SQL = SQL & ",tb1.J0118 as tb1_J0118"
        SQL = SQL & ",tb1.J0119 as tb1_J0119"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0122 as tb1_J0122"
        SQL = SQL & ",tb1.J0123 as tb1_J0123"

        ' The columns from here through J0193 (18, then 18, then 3, making 39 in all) feed the
        ' third line (kind 03) as one continuous run of fields.
        SQL = SQL & ",tb1.J0131 as tb1_J0131"
        SQL = SQL & ",tb1.J0132 as tb1_J0132"
        SQL = SQL & ",tb1.J0133 as tb1_J0133"
        SQL = SQL & ",tb1.J0135 as tb1_J0135"
        SQL = SQL & ",tb1.J0136 as tb1_J0136"
        SQL = SQL & ",tb1.J0137 as tb1_J0137"
        SQL = SQL & ",tb1.J0138 as tb1_J0138"
        SQL = SQL & ",tb1.J0139 as tb1_J0139"
        SQL = SQL & ",tb1.J0141 as tb1_J0141"
        SQL = SQL & ",tb1.J0142 as tb1_J0142"
        SQL = SQL & ",tb1.J0143 as tb1_J0143"
        SQL = SQL & ",tb1.J0145 as tb1_J0145"
        SQL = SQL & ",tb1.J0146 as tb1_J0146"
        SQL = SQL & ",tb1.J0147 as tb1_J0147"
        SQL = SQL & ",tb1.J0148 as tb1_J0148"
        SQL = SQL & ",tb1.J0149 as tb1_J0149"
        SQL = SQL & ",tb1.J0151 as tb1_J0151"
        SQL = SQL & ",tb1.J0152 as tb1_J0152"

        SQL = SQL & ",tb1.J0161 as tb1_J0161"
        SQL = SQL & ",tb1.J0162 as tb1_J0162"
        SQL = SQL & ",tb1.J0163 as tb1_J0163"
        SQL = SQL & ",tb1.J0165 as tb1_J0165"
        SQL = SQL & ",tb1.J0166 as tb1_J0166"
        SQL = SQL & ",tb1.J0167 as tb1_J0167"
        SQL = SQL & ",tb1.J0168 as tb1_J0168"
        SQL = SQL & ",tb1.J0169 as tb1_J0169"
        SQL = SQL & ",tb1.J0171 as tb1_J0171"
        SQL = SQL & ",tb1.J0172 as tb1_J0172"
        SQL = SQL & ",tb1.J0173 as tb1_J0173"
        SQL = SQL & ",tb1.J0175 as tb1_J0175"
        SQL = SQL & ",tb1.J0176 as tb1_J0176"
        SQL = SQL & ",tb1.J0177 as tb1_J0177"
        SQL = SQL & ",tb1.J0178 as tb1_J0178"
        SQL = SQL & ",tb1.J0179 as tb1_J0179"
        SQL = SQL & ",tb1.J0181 as tb1_J0181"
        SQL = SQL & ",tb1.J0182 as tb1_J0182"

        SQL = SQL & ",tb1.J0191 as tb1_J0191"
        SQL = SQL & ",tb1.J0192 as tb1_J0192"
        SQL = SQL & ",tb1.J0193 as tb1_J0193"
        SQL = SQL & " from JISY08K7 as tb1 "
        ' The two branches differ only in the extra HCD condition. Every other filter must be kept
        ' identical in both when either one is changed.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both end years and compares the values as quoted text. Doubling
            ' single quotes keeps a value such as O'X inside its literal as O''X.
            SQL = SQL & " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' "
            ' Val reads only the leading number, so "01" becomes 1 and a non-numeric value becomes
            ' 0. The result is inserted unquoted as a number.
            SQL = SQL & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Rows whose insurer is not registered in 保険者マスタ under the same prefecture are left
            ' out.
            SQL = SQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery must yield 1. A row with no matching 報告マスタ entry gives NULL and
            ' is therefore excluded.
            SQL = SQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Excludes the fourteen insurer codes 901 through 914, compared as quoted text.
            SQL = SQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SQL = SQL & "  and   tb1.KBN='" & gKBN.Replace("'", "''") & "'"
        Else
            SQL = SQL & " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' "
            SQL = SQL & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The single-insurer filter also goes through Val, so "023" is sent as 23.
            SQL = SQL & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            SQL = SQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQL = SQL & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SQL = SQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SQL = SQL & "  and   tb1.KBN='" & gKBN.Replace("'", "''") & "'"
        End If
        ' NENDO is not part of the sort key, so rows of different years for the same TCD and HCD
        ' come back in no guaranteed order.
        SQL = SQL & " ORDER BY TCD ASC , HCD ASC "

        ' Only the final assignment, after the Try block completes, turns this into True.
        DJOY070311 = False
        ' Declared outside Try so the Finally block can dispose the writer even when opening the
        ' file or a later step throws.
        Dim writer As System.IO.StreamWriter = Nothing
        Try

            Dim enc As System.Text.Encoding
            ' Every character written below is ASCII, so with this encoding each line is 1024
            ' bytes followed by the two-byte newline.
            enc = System.Text.Encoding.GetEncoding(932)  'Shift Jis

            ' Reset before anything can fail, so the delete-or-count decision in Finally reflects
            ' only this call. The counter is declared outside this method.
            OUTCNT = 0
            ' Append is False, so the file is created or truncated here even when the query
            ' returns nothing; that is why Finally may delete it.
            writer = New System.IO.StreamWriter(gPATH, False, enc)

            ' The reader stays open for the whole loop and is released only in Finally.
            OdbcDR = dbj.ExecuteSql2(SQL)

            Dim YY As String             '西暦下２桁(事業年度)
            Dim TCD As String            '都道府県番号
            Dim HCD As String            '保険者番号
            Dim WDATE As String          '作成年月日
            Dim W3 As String             '保険者番号（３桁）
            Dim W5 As String             '１０の位判別
            ' With no rows the loop is skipped, OUTCNT stays 0 and the freshly created file is
            ' removed in Finally.
            If OdbcDR.HasRows Then
                ' Each Read moves to the next row and the loop ends when Read returns False, so
                ' each row is written exactly once.
                Do Until OdbcDR.Read = False

                    '年度(西暦下２桁)
                    Dim WDAY As Date = OdbcDR.Item("tb1_NENDO")
                    ' NENDO must convert to a date or this line throws. For example, 2023/04/01
                    ' gives "23".
                    YY = Date.Parse(OdbcDR.Item("tb1_NENDO")).ToString("yy")

                    '都道府県番号
                    TCD = Val(OdbcDR.Item("tb1_TCD")).ToString("00")

                    '保険者番号
                    HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & OdbcDR.Item("tb1_HCD") & " and TCD=" & OdbcDR.Item("tb1_TCD"))
                    ' A result of "0" is treated the same as an empty result: no OLDHCD is used.
                    If HCD = "0" Then
                        HCD = ""
                    End If
                    ' Falls back to the row's own HCD. For example, with OLDHCD "0" and tb1_HCD 12
                    ' the value becomes 12, and W3 becomes "012". With OLDHCD 345, W3 becomes
                    ' "345".
                    Dim WHCD As String = If(HCD = "", OdbcDR.Item("tb1_HCD"), HCD)
                    ' The "000" format pads to three digits but does not cut longer numbers, so an
                    ' insurer number of 1000 or more would lengthen every line.
                    W3 = Val(WHCD).ToString("000")

                    '作成年月日
                    WDATE = CDate(Date.Today()).ToString("yyMMdd")

                    '１０の位判別
                    W5 = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDR.Item("tb1_HCD") & " and TCD=" & OdbcDR.Item("tb1_TCD")))).ToString("0")

                    ' Looks up the rate for this row's year with 区分コード 13, scales it by 100000000
                    ' and keeps it as a string through implicit conversion. For example, a rate of
                    ' 0.0123 gives 1230000, which the first field renders as 0000001230000.
                    Dim WRT1 As String = (Refer2("基礎率", "率", "年度='" & OdbcDR.Item("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13")) * 100000000 + 0

                    '各段ヘッダ
                    W1 = ""
                    ' These lines recompute the same values as YY, TCD, W3 and W5, and reuse
                    ' WDATE. The prefix must stay identical on all three lines of a row.
                    W1 = W1 & Date.Parse(OdbcDR.Item("tb1_NENDO")).ToString("yy")
                    W1 = W1 & Val(OdbcDR.Item("tb1_TCD")).ToString("00")
                    W1 = W1 & Val(WHCD).ToString("000")
                    ' The prefix so far has 2 year + 2 prefecture + 3 insurer characters. The kind
                    ' code, the 6-character date and the 1-digit DIV bring the prefix to 16
                    ' characters.
                    W1 = W1 & "01"
                    W1 = W1 & WDATE
                    W1 = W1 & Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDR.Item("tb1_HCD") & " and TCD=" & OdbcDR.Item("tb1_TCD"))).ToString("0")
                    ' The 84 spaces place the first numeric field at character 101.
                    W1 = W1 & New String(" "c, 84)
                    ' Every numeric field is 13 characters: "0" for zero or positive values, "-"
                    ' for negative ones, then the absolute value padded to 12 digits. For example,
                    ' 56 gives 0000000000056 and -1234 gives -000000001234. The format has no
                    ' decimal point, so fractions are rounded to whole numbers.
                    W1 = W1 & If(WRT1 >= 0, "0", "-") & Math.Abs(Decimal.Parse(WRT1)).ToString("000000000000")
                    ' The sign test compares the raw reader value to 0 by late binding.
                    ' Decimal.Parse then receives that value converted to text.
                    W1 = W1 & If(OdbcDR.Item("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0011"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0012"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0013"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0015"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0016"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0017"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0018"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0019"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0021"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0022"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0023"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0025"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0026"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0027"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0028"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0029"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0031"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0032"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0033"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0035"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0036"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0037"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0038"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0039"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0041"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0042"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0043"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0045"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0046"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0047"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0048"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0049"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0051"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0052"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0053"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0055"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0056"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0057"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0058"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0059"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0061"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0062"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0063") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0063"))).ToString("000000000000")
                    W1 = W1 & New String(" "c, 352)
                    ' vbNewLine is CR LF, which ends each of the three lines.
                    W1 = W1 & vbNewLine

                    W1 = W1 & YY
                    W1 = W1 & TCD
                    W1 = W1 & W3
                    W1 = W1 & "02"    'データ区分
                    W1 = W1 & WDATE   '作成年月日
                    W1 = W1 & W5
                    W1 = W1 & New String(" "c, 84)
                    W1 = W1 & If(OdbcDR.Item("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0071"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0072"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0073"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0075"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0076"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0078"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0079"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0081"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0082"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0083"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0085"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0086"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0088"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0089"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0091"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0092"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0093"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0095"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0096"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0098"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0099"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0101"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0102"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0103"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0105"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0106"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0108"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0109"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0111"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0112"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0113"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0115"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0116"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0118"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0119"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0121"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0122"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0123") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0123"))).ToString("000000000000")
                    W1 = W1 & New String(" "c, 430)
                    W1 = W1 & vbNewLine

                    W1 = W1 & YY
                    W1 = W1 & TCD
                    W1 = W1 & W3
                    W1 = W1 & "03"    'データ区分
                    W1 = W1 & WDATE   '作成年月日
                    W1 = W1 & W5
                    W1 = W1 & New String(" "c, 84)
                    W1 = W1 & If(OdbcDR.Item("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0131"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0132"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0133"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0135"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0136"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0137"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0138"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0139"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0141"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0142"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0143"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0145"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0146"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0147"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0148"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0149"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0151"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0152"))).ToString("000000000000")
                    ' The J0161 block continues on the same line, directly after J0152.
                    W1 = W1 & If(OdbcDR.Item("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0161"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0162"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0163"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0165"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0166"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0167"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0168"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0169"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0171"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0172"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0173"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0175"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0176"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0177"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0178"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0179"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0181"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0182"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0191"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0192"))).ToString("000000000000")
                    W1 = W1 & If(OdbcDR.Item("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(OdbcDR.Item("tb1_J0193") * 100000000)).ToString("000000000000")
                    W1 = W1 & New String(" "c, 417)
                    W1 = W1 & vbNewLine

                    ' The three lines of a record are written together, so OUTCNT counts records
                    ' rather than lines.
                    writer.Write(W1)

                    ' Incremented only after the write succeeds, so a row that fails while its
                    ' lines are being built is not counted.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing flushes the buffered text on the success path. On the failure path, Dispose
            ' in Finally closes the writer instead.
            writer.Close()
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception. Finally still runs before the exception leaves the method.
            Throw New Exception("DJOY070311 " & ex.Message, ex)
        Finally
            ' Runs on both paths, so the file handle is released before the file is possibly
            ' deleted below.
            If writer IsNot Nothing Then writer.Dispose()
            ' An empty result, or a failure before the first record, leaves OUTCNT at 0 and
            ' removes the file. A failure after at least one record keeps the partial file and
            ' still adds its count.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' This method only ever adds to JISCNT and never resets it.
                JISCNT = JISCNT + OUTCNT
            End If
            ' OdbcDR is still Nothing when the query call itself threw, so it is checked before
            ' disposal.
            If OdbcDR IsNot Nothing Then
                OdbcDR.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped the Try block.
        DJOY070311 = True

    End Function

End Class
