' Exports one prefecture's yearly statistics rows to a fixed-width Shift_JIS text file, optionally
' narrowed to one insurer. It builds a SELECT over JISY0824 filtered by year range and codes,
' reads it through the reader from dbj.ExecuteSql2, and writes three records for each row, typed
' 01, 02 and 03. The records share a header of year, prefecture, insurer, type, run date and
' division. The header values come partly from the row and partly from the Refer and Refer2
' lookups. Progress goes into the class-level counters OUTCNT and JISCNT, and a run that writes no
' row leaves no file behind.
Imports System.Data.Odbc
Imports System.Text


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year arguments are compared as text against NENDO in a BETWEEN, so they must use the
    ''' column's own format. gPATH is created or overwritten. An empty insurer code selects every
    ''' eligible insurer of the prefecture. The function either returns True or throws, with the
    ''' method name prefixed to the message.
    ''' </summary>
    Public Function DJOY07045(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gPATH As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyReturn As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim OutString As String = ""

        ' Every column is aliased with a tb1_ prefix, and those aliases are the names the loop
        ' reads back through dr(...), so renaming one here means renaming it there too.
        SQLtxt = "select "
        SQLtxt += " tb1.NENDO as tb1_NENDO"
        SQLtxt += ",tb1.TCD as tb1_TCD"
        SQLtxt += ",tb1.HCD as tb1_HCD"


        ' NENDO appears a second time under the same alias; both copies hold the same value, so
        ' reading tb1_NENDO by name gives the same result whichever is found.
        SQLtxt += ",tb1.NENDO  as tb1_NENDO "
        ' J0011–J0062 feed record 01 (42 columns), J0071–J0122 feed record 02 (37 columns) and
        ' J0131–J0193 feed record 03 (39 columns); adding or removing a column here changes that
        ' record's length.
        SQLtxt += ",tb1.J0011 as tb1_J0011"
        SQLtxt += ",tb1.J0012 as tb1_J0012"
        SQLtxt += ",tb1.J0013 as tb1_J0013"
        SQLtxt += ",tb1.J0015 as tb1_J0015"
        SQLtxt += ",tb1.J0016 as tb1_J0016"
        SQLtxt += ",tb1.J0017 as tb1_J0017"
        SQLtxt += ",tb1.J0018 as tb1_J0018"
        SQLtxt += ",tb1.J0019 as tb1_J0019"
        SQLtxt += ",tb1.J0021 as tb1_J0021"
        SQLtxt += ",tb1.J0022 as tb1_J0022"
        SQLtxt += ",tb1.J0023 as tb1_J0023"
        SQLtxt += ",tb1.J0025 as tb1_J0025"
        SQLtxt += ",tb1.J0026 as tb1_J0026"
        SQLtxt += ",tb1.J0027 as tb1_J0027"
        SQLtxt += ",tb1.J0028 as tb1_J0028"
        SQLtxt += ",tb1.J0029 as tb1_J0029"
        SQLtxt += ",tb1.J0031 as tb1_J0031"
        SQLtxt += ",tb1.J0032 as tb1_J0032"
        SQLtxt += ",tb1.J0033 as tb1_J0033"
        SQLtxt += ",tb1.J0035 as tb1_J0035"
        SQLtxt += ",tb1.J0036 as tb1_J0036"
        SQLtxt += ",tb1.J0037 as tb1_J0037"
        SQLtxt += ",tb1.J0038 as tb1_J0038"
        SQLtxt += ",tb1.J0039 as tb1_J0039"
        SQLtxt += ",tb1.J0041 as tb1_J0041"
        SQLtxt += ",tb1.J0042 as tb1_J0042"
        SQLtxt += ",tb1.J0043 as tb1_J0043"
        SQLtxt += ",tb1.J0045 as tb1_J0045"
        SQLtxt += ",tb1.J0046 as tb1_J0046"
        SQLtxt += ",tb1.J0047 as tb1_J0047"
        SQLtxt += ",tb1.J0048 as tb1_J0048"
        SQLtxt += ",tb1.J0049 as tb1_J0049"
        SQLtxt += ",tb1.J0051 as tb1_J0051"
        SQLtxt += ",tb1.J0052 as tb1_J0052"
        SQLtxt += ",tb1.J0053 as tb1_J0053"
        SQLtxt += ",tb1.J0055 as tb1_J0055"
        SQLtxt += ",tb1.J0056 as tb1_J0056"
        SQLtxt += ",tb1.J0057 as tb1_J0057"
        SQLtxt += ",tb1.J0058 as tb1_J0058"
        SQLtxt += ",tb1.J0059 as tb1_J0059"
        SQLtxt += ",tb1.J0061 as tb1_J0061"
        SQLtxt += ",tb1.J0062 as tb1_J0062"
        SQLtxt += ",tb1.J0071 as tb1_J0071"
        SQLtxt += ",tb1.J0072 as tb1_J0072"
        SQLtxt += ",tb1.J0073 as tb1_J0073"
        SQLtxt += ",tb1.J0075 as tb1_J0075"
        SQLtxt += ",tb1.J0076 as tb1_J0076"
        SQLtxt += ",tb1.J0078 as tb1_J0078"
        SQLtxt += ",tb1.J0079 as tb1_J0079"
        SQLtxt += ",tb1.J0081 as tb1_J0081"
        SQLtxt += ",tb1.J0082 as tb1_J0082"
        SQLtxt += ",tb1.J0083 as tb1_J0083"
        SQLtxt += ",tb1.J0085 as tb1_J0085"
        SQLtxt += ",tb1.J0086 as tb1_J0086"
        SQLtxt += ",tb1.J0088 as tb1_J0088"
        SQLtxt += ",tb1.J0089 as tb1_J0089"
        SQLtxt += ",tb1.J0091 as tb1_J0091"
        SQLtxt += ",tb1.J0092 as tb1_J0092"
        SQLtxt += ",tb1.J0093 as tb1_J0093"
        SQLtxt += ",tb1.J0095 as tb1_J0095"
        SQLtxt += ",tb1.J0096 as tb1_J0096"
        SQLtxt += ",tb1.J0098 as tb1_J0098"
        SQLtxt += ",tb1.J0099 as tb1_J0099"
        SQLtxt += ",tb1.J0101 as tb1_J0101"
        SQLtxt += ",tb1.J0102 as tb1_J0102"
        SQLtxt += ",tb1.J0103 as tb1_J0103"
        SQLtxt += ",tb1.J0105 as tb1_J0105"
        SQLtxt += ",tb1.J0106 as tb1_J0106"
        SQLtxt += ",tb1.J0108 as tb1_J0108"
        SQLtxt += ",tb1.J0109 as tb1_J0109"
        SQLtxt += ",tb1.J0111 as tb1_J0111"
        SQLtxt += ",tb1.J0112 as tb1_J0112"
        SQLtxt += ",tb1.J0113 as tb1_J0113"
        SQLtxt += ",tb1.J0115 as tb1_J0115"
        SQLtxt += ",tb1.J0116 as tb1_J0116"
        SQLtxt += ",tb1.J0118 as tb1_J0118"
        SQLtxt += ",tb1.J0119 as tb1_J0119"
        SQLtxt += ",tb1.J0121 as tb1_J0121"
        SQLtxt += ",tb1.J0122 as tb1_J0122"
        SQLtxt += ",tb1.J0131 as tb1_J0131"
        SQLtxt += ",tb1.J0132 as tb1_J0132"
        SQLtxt += ",tb1.J0133 as tb1_J0133"
        SQLtxt += ",tb1.J0135 as tb1_J0135"
        SQLtxt += ",tb1.J0136 as tb1_J0136"
        SQLtxt += ",tb1.J0137 as tb1_J0137"
        SQLtxt += ",tb1.J0138 as tb1_J0138"
        SQLtxt += ",tb1.J0139 as tb1_J0139"
        SQLtxt += ",tb1.J0141 as tb1_J0141"
        SQLtxt += ",tb1.J0142 as tb1_J0142"
        SQLtxt += ",tb1.J0143 as tb1_J0143"
        SQLtxt += ",tb1.J0145 as tb1_J0145"
        SQLtxt += ",tb1.J0146 as tb1_J0146"
        SQLtxt += ",tb1.J0147 as tb1_J0147"
        SQLtxt += ",tb1.J0148 as tb1_J0148"
        SQLtxt += ",tb1.J0149 as tb1_J0149"
        SQLtxt += ",tb1.J0151 as tb1_J0151"
        SQLtxt += ",tb1.J0152 as tb1_J0152"
        SQLtxt += ",tb1.J0161 as tb1_J0161"
        SQLtxt += ",tb1.J0162 as tb1_J0162"
        SQLtxt += ",tb1.J0163 as tb1_J0163"
        SQLtxt += ",tb1.J0165 as tb1_J0165"
        SQLtxt += ",tb1.J0166 as tb1_J0166"
        SQLtxt += ",tb1.J0167 as tb1_J0167"
        SQLtxt += ",tb1.J0168 as tb1_J0168"
        SQLtxt += ",tb1.J0169 as tb1_J0169"
        SQLtxt += ",tb1.J0171 as tb1_J0171"
        SQLtxt += ",tb1.J0172 as tb1_J0172"
        SQLtxt += ",tb1.J0173 as tb1_J0173"
        SQLtxt += ",tb1.J0175 as tb1_J0175"
        SQLtxt += ",tb1.J0176 as tb1_J0176"
        SQLtxt += ",tb1.J0177 as tb1_J0177"
        SQLtxt += ",tb1.J0178 as tb1_J0178"
        SQLtxt += ",tb1.J0179 as tb1_J0179"
        SQLtxt += ",tb1.J0181 as tb1_J0181"
        SQLtxt += ",tb1.J0182 as tb1_J0182"
        SQLtxt += ",tb1.J0191 as tb1_J0191"
        SQLtxt += ",tb1.J0192 as tb1_J0192"
        SQLtxt += ",tb1.J0193 as tb1_J0193"
        SQLtxt += " from JISY0824 as tb1 "

        '抽出条件追加
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Without an insurer code: years are quoted with doubled apostrophes, and the
            ' prefecture goes through Val, so "13" gives 13 and non-numeric text gives 0. The
            ' EXISTS keeps only pairs present in the insurer master. The subquery keeps only pairs
            ' whose 報告マスタ J_FPD is 1; a missing row yields NULL and drops the pair. HCD 901 to 914
            ' are excluded by text comparison.
            SQLtxt = SQLtxt & " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
            "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() &
      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
            "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' Same filter with the insurer fixed as well; the insurer code goes through Val and is
            ' inserted unquoted, so "0123" becomes 123.
            SQLtxt = SQLtxt & " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
            "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() &
             "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()).ToString() &
       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
            "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "


        End If

        ' Sorting by prefecture and then insurer fixes the order of the three-record groups in the
        ' file; TCD and HCD can only refer to tb1 here.
        SQLtxt += " ORDER BY TCD ASC , HCD ASC "

        MyReturn = False


        Dim sw As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. Every character written is an ASCII digit, sign or
            ' space, so each character is one byte and each record is 1024 bytes plus CRLF.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' Reset before anything can fail, so the check in Finally sees only rows written by
            ' this call.
            OUTCNT = 0

            ' Opened before the query runs, so an empty or failed query still leaves a file that
            ' Finally must delete.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then

                While dr.Read()

                    Dim stYY As Date
                    stYY = dr("tb1_NENDO")

                    Dim NENDO As String = ""

                    Dim TCD As String = ""

                    Dim HCD As String = ""

                    Dim NDATE As String = ""

                    Dim HDIV As String = ""

                    Dim TEKIYO As String = ""

                    ' NENDO is parsed as a date string under the current culture, and "yy" keeps
                    ' only the last two digits of its year for the header.
                    stYY = DateTime.Parse(dr("tb1_NENDO"))
                    NENDO = stYY.ToString("yy")

                    ' Padded to two digits: 1 becomes "01" and 13 stays "13". A value of 100 or
                    ' more would print three digits and shift every later field.
                    Dim dTCD As Double = Val(dr("tb1_TCD"))
                    TCD = dTCD.ToString("00")


                    ' Prefers the OLDHCD stored in the insurer master for this prefecture and
                    ' insurer. The lookup result "0" is treated as empty, so in either case the
                    ' row's own HCD is used below.
                    HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    If HCD = "0" Then
                        HCD = ""
                    End If
                    ' wHCD keeps the unpadded code; record 01's header pads it itself, while
                    ' records 02 and 03 use the padded HCD made from it.
                    Dim wHCD As String = ""
                    If HCD = "" Then
                        wHCD = dr("tb1_HCD")
                    Else
                        wHCD = HCD
                    End If

                    ' Padded to three digits, so 5 becomes "005"; Val turns a non-numeric code
                    ' into "000".
                    Dim wHCD2 As Double = Val(wHCD)
                    HCD = wHCD2.ToString("000")

                    ' The run date, not a data value, so every record of a row, and of the whole
                    ' run unless it crosses midnight, carries the same six-digit yyMMdd.
                    NDATE = DateTime.Today.ToString("yyMMdd")


                    ' The insurer's division from the master, as one character for values 0 to 9;
                    ' Val turns a missing or non-numeric result into "0".
                    HDIV = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")


                    ' The 基礎率 rate for this row's year with 区分コード 9, scaled by 100000000 to keep
                    ' eight implied decimals, so 0.0123 becomes 1230000. It is then held as text
                    ' and parsed back when written.
                    TEKIYO = Refer2("基礎率", "率", "年度='" & dr("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000

                    ' This header repeats NENDO, TCD, HCD and HDIV inline instead of using the
                    ' variables, but takes the date from NDATE. It must stay identical to the
                    ' prefix written for records 02 and 03.
                    OutString = ""
                    '区分コード
                    OutString = OutString & DateTime.Parse(dr("tb1_NENDO")).ToString("yy") & TCD & Val(wHCD).ToString("000") & "01" & NDATE & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0") & New String(" "c, 84)

                    ' Each amount is written as 13 characters: "0" or "-" for the sign, then the
                    ' absolute value padded to 12 digits. For example, -1234 gives "-000000001234"
                    ' and 56 gives "0000000000056", and any fraction is rounded off by the format.
                    ' A NULL column cannot be converted and makes the whole export throw.
                    OutString = OutString & IIf(TEKIYO >= 0, "0", "-") & Math.Abs(Decimal.Parse(TEKIYO)).ToString("000000000000")
                    ' Record 01's data starts here. With TEKIYO first, the record holds 43 fields,
                    ' or 559 characters, after its 100-character header.
                    OutString = OutString & IIf(dr("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000")
                    ' The last of record 01's 42 table columns; the fields after TEKIYO must stay
                    ' in this order because the file is read by position.
                    OutString = OutString & IIf(dr("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000")

                    '予備
                    OutString = OutString & New String(" "c, 365)

                    ' Record 01 now holds 100 + 559 + 365 = 1024 characters, and CRLF ends it
                    ' before record 02 begins in the same buffer.
                    OutString = OutString & vbCrLf

                    ' Record 02's header is built from the prepared variables; HCD here equals
                    ' Val(wHCD).ToString("000") used inline in record 01, so both prefixes agree.
                    OutString = OutString & NENDO

                    OutString = OutString & TCD

                    OutString = OutString & HCD

                    ' The record type takes the same two positions as "01" in the first header,
                    ' directly after the insurer code.
                    OutString = OutString & "02"

                    OutString = OutString & NDATE

                    OutString = OutString & HDIV

                    ' 2 + 2 + 3 + 2 + 6 + 1 + 84 makes the header 100 characters, assuming each
                    ' code fits its padded width.
                    OutString = OutString & New String(" "c, 84)

                    ' Record 02's data: 37 fields of 13 characters, or 481 characters, in the same
                    ' sign-and-digits form.
                    OutString = OutString & IIf(dr("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000")
                    ' 100 + 481 + 443 = 1024 characters, the same length as record 01.
                    OutString = OutString & New String(" "c, 443)

                    OutString = OutString & vbCrLf

                    OutString = OutString & NENDO

                    OutString = OutString & TCD

                    OutString = OutString & HCD

                    ' Type "03"; the rest of the header is identical to record 02's.
                    OutString = OutString & "03"

                    OutString = OutString & NDATE

                    OutString = OutString & HDIV

                    OutString = OutString & New String(" "c, 84)

                    ' Record 03's data: 39 fields, or 507 characters, ending with J0193.
                    OutString = OutString & IIf(dr("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000")
                    OutString = OutString & IIf(dr("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000")
                    ' J0193 is scaled by 100000000 like TEKIYO, so 0.5 is written as
                    ' "0000050000000". The sign is tested on the unscaled value, which has the
                    ' same sign.
                    OutString = OutString & IIf(dr("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000")
                    ' 100 + 507 + 417 = 1024 characters, completing the three equal-length records
                    ' for this row.
                    OutString = OutString & New String(" "c, 417)

                    OutString = OutString & vbCrLf


                    ' All three records are written in one call after they are fully built, so a
                    ' row that fails while being formatted adds nothing to the file.
                    sw.Write(OutString)


                    ' Counts source rows, not records; the file holds three lines for each unit
                    ' counted here.
                    OUTCNT = OUTCNT + 1

                End While


            End If


            ' Closing here flushes the file on success; the Dispose in Finally covers the
            ' exception path, and calling it after Close does nothing more.
            sw.Close()


        Catch ex As Exception

            ' The original exception is kept as the inner exception; Finally still runs before
            ' this propagates.
            Throw New Exception("DJOY07045 " + ex.Message, ex)

        Finally
            If sw IsNot Nothing Then sw.Dispose()

            '出力件数が０件の場合はファイルを削除
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                ' Deletes the file whenever no row was written, including when the query or the
                ' first row failed. If a later row fails, the partial file is kept and its count
                ' is still added.
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is never reset here, so it accumulates the written rows across every call
                ' that reaches this branch.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is released last, after the file has been closed and, if empty, deleted.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown, so the method never returns False.
        MyReturn = True

        Return MyReturn

    End Function


End Class
