' Exports rows of table JISY091 to a fixed-width text file in Windows code page 932 (Shift_JIS),
' writing four CRLF-terminated records of 1024 characters for each row. The rows are filtered by a
' range of NENDO years, one TCD code and optionally one HCD code. DJOY0801 first builds a single
' SELECT from its arguments, then reads the results in turn. For each row it looks up an older
' insurer code, a DIV digit and a base rate through Refer and Refer2, and formats every number as
' a sign character plus 12 zero-padded digits. The class-level counter OUTCNT is reset at the
' start and counts the rows written; the Finally block uses it to either delete a file with no
' rows or add the count to JISCNT. Errors inside the Try are rethrown with the method name
' prefixed, not returned as False.
Option Explicit On
Imports System
Imports System.Data.Odbc
Imports System.Text


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' ＦＰ用ＤＪＯＹ０８０１Ｆログ取得 TXT形式出力
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gPATH"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <returns>True:正常 False:異常</returns>
    ''' <remarks></remarks>
    Public Function DJOY0801(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose the reader on both the success
        ' path and the error path.
        Dim dcReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""

        Dim 年度 As Date

        ' The loop reads each column by its tb1_ alias. Adding a field therefore needs both an
        ' alias here and a read below, and the padding of its record must shrink by 13 characters
        ' for each numeric field so the record stays at 1024 characters.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"

        strSQL &= ",tb1.NENDO  as tb1_NENDO "
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0015 as tb1_J0015"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= ",tb1.J0018 as tb1_J0018"
        strSQL &= ",tb1.J0019 as tb1_J0019"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0025 as tb1_J0025"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0027 as tb1_J0027"
        strSQL &= ",tb1.J0028 as tb1_J0028"
        strSQL &= ",tb1.J0029 as tb1_J0029"
        strSQL &= ",tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0033 as tb1_J0033"
        strSQL &= ",tb1.J0035 as tb1_J0035"
        strSQL &= ",tb1.J0036 as tb1_J0036"
        strSQL &= ",tb1.J0037 as tb1_J0037"
        strSQL &= ",tb1.J0038 as tb1_J0038"
        strSQL &= ",tb1.J0039 as tb1_J0039"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0045 as tb1_J0045"
        strSQL &= ",tb1.J0046 as tb1_J0046"
        strSQL &= ",tb1.J0047 as tb1_J0047"
        strSQL &= ",tb1.J0048 as tb1_J0048"
        strSQL &= ",tb1.J0049 as tb1_J0049"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0055 as tb1_J0055"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0057 as tb1_J0057"
        strSQL &= ",tb1.J0058 as tb1_J0058"
        strSQL &= ",tb1.J0059 as tb1_J0059"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"

        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0075 as tb1_J0075"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0078 as tb1_J0078"
        strSQL &= ",tb1.J0079 as tb1_J0079"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0085 as tb1_J0085"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0088 as tb1_J0088"
        strSQL &= ",tb1.J0089 as tb1_J0089"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0095 as tb1_J0095"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0098 as tb1_J0098"
        strSQL &= ",tb1.J0099 as tb1_J0099"

        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0105 as tb1_J0105"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        strSQL &= ",tb1.J0108 as tb1_J0108"
        strSQL &= ",tb1.J0109 as tb1_J0109"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0113 as tb1_J0113"
        strSQL &= ",tb1.J0115 as tb1_J0115"
        strSQL &= ",tb1.J0116 as tb1_J0116"
        strSQL &= ",tb1.J0118 as tb1_J0118"
        strSQL &= ",tb1.J0119 as tb1_J0119"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"


        strSQL &= ",tb1.J0131 as tb1_J0131"
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0133 as tb1_J0133"
        strSQL &= ",tb1.J0135 as tb1_J0135"
        strSQL &= ",tb1.J0136 as tb1_J0136"
        strSQL &= ",tb1.J0137 as tb1_J0137"
        strSQL &= ",tb1.J0138 as tb1_J0138"
        strSQL &= ",tb1.J0139 as tb1_J0139"
        strSQL &= ",tb1.J0141 as tb1_J0141"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0143 as tb1_J0143"
        strSQL &= ",tb1.J0145 as tb1_J0145"
        strSQL &= ",tb1.J0146 as tb1_J0146"
        strSQL &= ",tb1.J0147 as tb1_J0147"
        strSQL &= ",tb1.J0148 as tb1_J0148"
        strSQL &= ",tb1.J0149 as tb1_J0149"
        strSQL &= ",tb1.J0151 as tb1_J0151"
        strSQL &= ",tb1.J0152 as tb1_J0152"

        strSQL &= ",tb1.J0161 as tb1_J0161"
        strSQL &= ",tb1.J0162 as tb1_J0162"
        strSQL &= ",tb1.J0163 as tb1_J0163"
        strSQL &= ",tb1.J0165 as tb1_J0165"
        strSQL &= ",tb1.J0166 as tb1_J0166"
        strSQL &= ",tb1.J0167 as tb1_J0167"
        strSQL &= ",tb1.J0168 as tb1_J0168"
        strSQL &= ",tb1.J0169 as tb1_J0169"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0175 as tb1_J0175"
        strSQL &= ",tb1.J0176 as tb1_J0176"
        strSQL &= ",tb1.J0177 as tb1_J0177"
        strSQL &= ",tb1.J0178 as tb1_J0178"
        strSQL &= ",tb1.J0179 as tb1_J0179"
        strSQL &= ",tb1.J0181 as tb1_J0181"
        strSQL &= ",tb1.J0182 as tb1_J0182"

        strSQL &= ",tb1.J0191 as tb1_J0191"
        strSQL &= ",tb1.J0192 as tb1_J0192"
        strSQL &= ",tb1.J0193 as tb1_J0193"

        ' The ten input flags are written unformatted into record 04. Its trailing padding assumes
        ' each flag is exactly one character.
        strSQL &= ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        strSQL &= ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        strSQL &= ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        strSQL &= ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        strSQL &= ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        strSQL &= ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        strSQL &= ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        strSQL &= ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        strSQL &= ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        strSQL &= ",tb1.入力フラグ10 AS tb1_入力フラグ10"
        strSQL &= " from JISY091 as tb1 "

        ' An empty HCD argument selects every qualifying insurer of the TCD; otherwise the extra
        ' HCD condition narrows the result to one insurer. Single quotes in the year arguments are
        ' doubled to keep them inside the SQL string literal. The codes pass through Val, so "7"
        ' and " 7" both become 7 and text with no leading digits becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both end years. EXISTS keeps only rows that have a 保険者マスタ entry.
            ' When 報告マスタ has no matching row, the J_FPD subquery yields NULL, NULL = 1 is not
            ' true, and the row is excluded. HCD values 901 to 914 are always excluded.
            strSQL &= " where " & _
                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                 "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                 "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & _
                      " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" & _
                      " and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, with the extra equality on HCD taken from the
            ' insurer argument.
            strSQL &= " where " & _
                     " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                       "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                       "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                       "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                       " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & _
                       " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" & _
                       " and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Output lines follow TCD and then HCD ascending. The query does not fix the order of
        ' different years within the same TCD and HCD.
        strSQL &= " ORDER BY TCD ASC , HCD ASC "



        ' The result starts as False. Any exception inside the Try is rethrown from the Catch,
        ' however, so the caller gets an exception rather than False, and True is set only after
        ' the Finally block finishes normally.
        DJOY0801 = False
        ' Kept outside the Try so the Finally block can dispose the writer even when construction
        ' of a record throws.
        Dim objSWrite As IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. All padding and digits are ASCII, so they take one byte
            ' each in the file.
            Dim enc As Encoding = Encoding.GetEncoding(932)

            ' OUTCNT is reset before the file is opened. The Finally block relies on it being 0
            ' until the first row has actually been written, and uses that to decide whether to
            ' delete the file.
            OUTCNT = 0
            ' The append argument False truncates any existing file at gPATH, so each call starts
            ' the file from empty.
            objSWrite = New IO.StreamWriter(gPATH, False, enc)

            ' HasRows guards the loop. With no rows nothing is written, OUTCNT stays 0, and the
            ' Finally block deletes the empty file that the constructor just created.
            dcReader = dbj.ExecuteSql2(strSQL)
            If dcReader.HasRows Then
                While dcReader.Read

                    年度 = dcReader("tb1_NENDO")
                    ' c first holds the parsed NENDO and later is reused for today's date at the
                    ' assignment further down. So w_nendo must be taken from c before that
                    ' reassignment, or every record would carry the current year.
                    Dim c As Date = DateTime.Parse(dcReader("tb1_NENDO"))

                    Dim w_nendo As String
                    Dim w_tcd As String
                    Dim w_hcd0 As String
                    Dim w_hcd As String
                    Dim w_hcd1 As String
                    Dim w_hdate As String
                    Dim w_div As String

                    w_nendo = c.ToString("yy")
                    ' Val then the "00" format gives two digits; a TCD of 7 becomes "07".
                    w_tcd = Val(dcReader("tb1_TCD")).ToString("00")
                    ' An OLDHCD value of "0" is treated the same as no old code, so the current
                    ' HCD is used in that case.
                    w_hcd1 = Refer("保険者マスタ", "OLDHCD", "HCD=" & dcReader("tb1_HCD") & " and TCD=" & dcReader("tb1_TCD"))
                    If w_hcd1 = "0" Then
                        w_hcd1 = ""
                    End If
                    ' The old insurer code wins when present. For example, HCD 5 with OLDHCD "123"
                    ' gives "123", while HCD 5 with OLDHCD "0" falls back to 5, which the next
                    ' line pads to "005".
                    w_hcd0 = If(w_hcd1 = "", dcReader("tb1_HCD"), w_hcd1)
                    w_hcd = Val(w_hcd0).ToString("000")
                    c = Date.Today
                    ' Date.Today is read again for every row. A run that crosses midnight can
                    ' therefore stamp different dates on earlier and later rows.
                    w_hdate = c.ToString("yyMMdd")
                    ' Val then the "0" format turns the looked-up DIV into an integer string. A
                    ' value from 0 to 9 gives the single header character that the header layout
                    ' expects.
                    w_div = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dcReader("tb1_HCD") & " and TCD=" & dcReader("tb1_TCD"))).ToString("0")

                    ' The base rate for the row's year (区分コード 13) is scaled by 10^8 and then held
                    ' as a String. For example, a rate of 0.0123 becomes 1230000, which the
                    ' formatting below writes as "0000001230000".
                    Dim w_kiso As String = Refer2("基礎率", "率", "年度='" & dcReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0

                    ' Each row produces four records, types 01 to 04, each 1024 characters
                    ' followed by CRLF. The 16-character header is year 2, prefecture 2, insurer
                    ' 3, type 2, date 6, DIV 1, and 84 spaces follow it so data starts at column
                    ' 101. Record 01 builds its header, except the date (w_hdate), inline rather
                    ' than from the w_ values, so a header change must be made in both places.
                    strLINE = ""
                    strLINE &= DateTime.Parse(dcReader("tb1_NENDO")).ToString("yy")
                    strLINE &= Val(dcReader("tb1_TCD")).ToString("00")
                    strLINE &= Val(w_hcd0).ToString("000")
                    strLINE &= "01"

                    strLINE &= w_hdate

                    strLINE &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & dcReader("tb1_HCD") & " and TCD=" & dcReader("tb1_TCD"))).ToString("0")

                    strLINE &= Space(84)

                    ' Every numeric field is 13 characters: "0" or "-" followed by the absolute
                    ' value padded to 12 digits. For example, 1234 gives "0000000001234" and -1234
                    ' gives "-000000001234". The format has no decimal places, so any fraction is
                    ' rounded away. A magnitude of 10^12 or more prints more than 12 digits and
                    ' lengthens the record.
                    strLINE &= If(w_kiso >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(w_kiso)).ToString("000000000000")


                    ' Record 01 carries the base rate plus 42 J columns, J0011 to J0062 with the
                    ' x0 and x4 numbers skipped. That is 43 fields of 13 characters, or 559
                    ' characters after the 100-character header.
                    strLINE &= If(dcReader("tb1_J0011") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0011"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0012") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0012"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0013") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0013"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0015") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0015"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0016") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0016"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0017") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0017"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0018") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0018"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0019") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0019"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0021") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0021"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0022") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0022"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0023") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0023"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0025") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0025"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0026") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0026"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0027") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0027"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0028") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0028"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0029") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0029"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0031") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0031"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0032") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0032"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0033") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0033"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0035") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0035"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0036") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0036"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0037") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0037"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0038") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0038"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0039") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0039"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0041") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0041"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0042") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0042"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0043") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0043"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0045") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0045"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0046") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0046"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0047") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0047"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0048") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0048"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0049") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0049"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0051") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0051"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0052") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0052"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0053") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0053"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0055") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0055"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0056") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0056"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0057") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0057"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0058") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0058"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0059") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0059"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0061") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0061"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0062") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0062"))).ToString("000000000000")

                    ' 100 + 559 + 365 = 1024, so this padding changes by 13 for every field added
                    ' to or removed from record 01.
                    strLINE &= Space(365)
                    ' CRLF ends each record and is not counted in the 1024 characters. Records 02
                    ' to 04 are appended to the same string, so a single Write call outputs all
                    ' four.
                    strLINE &= vbCrLf

                    ' Records 02 to 04 reuse the w_ header values computed above, so their headers
                    ' differ from record 01 only in the type digits.
                    strLINE &= w_nendo
                    strLINE &= w_tcd
                    strLINE &= w_hcd
                    strLINE &= "02"

                    strLINE &= w_hdate
                    strLINE &= w_div

                    strLINE &= Space(84)
                    ' Record 02 carries 37 fields, J0071 to J0122 with the x0, x4 and x7 numbers
                    ' skipped, which makes 481 characters.
                    strLINE &= If(dcReader("tb1_J0071") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0071"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0072") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0072"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0073") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0073"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0075") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0075"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0076") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0076"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0078") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0078"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0079") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0079"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0081") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0081"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0082") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0082"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0083") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0083"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0085") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0085"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0086") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0086"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0088") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0088"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0089") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0089"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0091") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0091"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0092") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0092"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0093") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0093"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0095") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0095"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0096") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0096"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0098") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0098"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0099") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0099"))).ToString("000000000000")

                    strLINE &= If(dcReader("tb1_J0101") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0101"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0102") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0102"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0103") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0103"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0105") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0105"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0106") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0106"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0108") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0108"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0109") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0109"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0111") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0111"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0112") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0112"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0113") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0113"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0115") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0115"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0116") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0116"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0118") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0118"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0119") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0119"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0121") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0121"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0122") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0122"))).ToString("000000000000")

                    ' 100 + 481 + 443 = 1024.
                    strLINE &= Space(443)
                    strLINE &= vbCrLf

                    strLINE &= w_nendo
                    strLINE &= w_tcd
                    strLINE &= w_hcd
                    strLINE &= "03"

                    strLINE &= w_hdate
                    strLINE &= w_div

                    strLINE &= Space(84)
                    ' Record 03 carries 39 fields: J0131 to J0152, J0161 to J0182, and J0191 to
                    ' J0193.
                    strLINE &= If(dcReader("tb1_J0131") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0131"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0132") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0132"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0133") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0133"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0135") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0135"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0136") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0136"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0137") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0137"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0138") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0138"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0139") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0139"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0141") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0141"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0142") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0142"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0143") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0143"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0145") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0145"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0146") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0146"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0147") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0147"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0148") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0148"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0149") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0149"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0151") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0151"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0152") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0152"))).ToString("000000000000")

                    strLINE &= If(dcReader("tb1_J0161") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0161"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0162") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0162"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0163") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0163"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0165") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0165"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0166") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0166"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0167") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0167"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0168") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0168"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0169") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0169"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0171") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0171"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0172") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0172"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0173") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0173"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0175") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0175"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0176") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0176"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0177") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0177"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0178") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0178"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0179") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0179"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0181") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0181"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0182") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0182"))).ToString("000000000000")

                    strLINE &= If(dcReader("tb1_J0191") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0191"))).ToString("000000000000")
                    strLINE &= If(dcReader("tb1_J0192") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0192"))).ToString("000000000000")
                    ' J0193 is scaled by 10^8 before formatting, like the base rate. Scaling does
                    ' not change its sign, so the sign test on the raw value still holds. A value
                    ' of 0.5 gives 50000000, written as "0000050000000".
                    strLINE &= If(dcReader("tb1_J0193") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(dcReader("tb1_J0193") * 100000000)).ToString("000000000000")
                    ' 39 fields × 13 = 507, and 100 + 507 + 417 = 1024.
                    strLINE &= Space(417)
                    strLINE &= vbCrLf

                    strLINE &= w_nendo
                    strLINE &= w_tcd
                    strLINE &= w_hcd
                    strLINE &= "04"
                    strLINE &= w_hdate
                    strLINE &= w_div

                    strLINE &= Space(84)
                    '入力フラグ01

                    strLINE &= dcReader("tb1_入力フラグ01")
                    ' The flags are appended as the reader returns them, with no padding or
                    ' conversion. A flag longer than one character shifts the record past 1024
                    ' characters.
                    strLINE &= dcReader("tb1_入力フラグ02")
                    strLINE &= dcReader("tb1_入力フラグ03")
                    strLINE &= dcReader("tb1_入力フラグ04")
                    strLINE &= dcReader("tb1_入力フラグ05")
                    strLINE &= dcReader("tb1_入力フラグ06")
                    strLINE &= dcReader("tb1_入力フラグ07")
                    strLINE &= dcReader("tb1_入力フラグ08")
                    strLINE &= dcReader("tb1_入力フラグ09")
                    strLINE &= dcReader("tb1_入力フラグ10")

                    ' 100 + 10 one-character flags + 914 = 1024.
                    strLINE &= Space(914)
                    strLINE &= vbCrLf

                    ' All four records of the row are built first and then written at once. An
                    ' exception while building a row therefore leaves none of that row in the
                    ' file.
                    objSWrite.Write(strLINE)

                    ' OUTCNT counts source rows, not lines; three rows give OUTCNT 3 and twelve
                    ' lines in the file.
                    OUTCNT += 1

                End While
            End If
            ' Close flushes the buffered text on the normal path. The Dispose call in the Finally
            ' block covers the path where an exception skips this line, and disposing after Close
            ' has no further effect.
            objSWrite.Close()

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException so the
            ' caller can still see the root cause.
            Throw New Exception("DJOY0801 " & ex.Message, ex)
        Finally
            If objSWrite IsNot Nothing Then objSWrite.Dispose()

            ' This runs after an exception as well. If the failure happens before the first row is
            ' written, any file at gPATH is deleted. If it happens after some rows, the partial
            ' file is kept and its rows are still added to JISCNT.
            If (OUTCNT = 0) And (System.IO.File.Exists(gPATH)) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is only ever added to here, so it keeps a running total of rows across
                ' successive calls.
                JISCNT += OUTCNT
            End If

            ' The reader is disposed last, after the file has been closed, whether the method is
            ' succeeding or failing.
            If Not (dcReader Is Nothing) Then
                dcReader.Dispose()
            End If
        End Try
        ' Reached only when neither the Try body nor the Finally block threw an exception.
        DJOY0801 = True

    End Function

End Class
