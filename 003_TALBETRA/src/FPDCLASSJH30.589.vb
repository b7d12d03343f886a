' Exports a range of years from the JISY0813 table to a fixed-width text file, writing three
' records for each row read. DJOY07031 builds a SELECT whose filter depends on whether an insurer
' number was given, passing caller values through SqlText07031 and SqlInteger07031. For each row
' it looks up header values in 保険者マスタ and a rate in 基礎率, then builds records 01, 02 and 03 from a
' common header followed by signed 13-character amounts. It resets and counts the class-level
' OUTCNT, adds it to JISCNT when rows were written, and deletes the file when none were. Option
' Strict Off matters here, because the amount code compares reader values and strings with numbers
' through late-bound conversion.
Option Strict Off
Imports System.Data.Odbc
Imports System.Globalization
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes the export for years g開始年度 to g終了年度 and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ to the file at
    ''' gPATH. An empty or Nothing gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means all qualifying insurers; otherwise it means
    ''' just that one. The prefecture and insurer numbers must parse as integers, or SqlInteger07031
    ''' throws before any file is opened. It returns True on success and otherwise throws.
    ''' </summary>
    Public Function DJOY07031(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gPATH As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                              ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is declared outside the Try so that the Finally block can dispose of it
        ' whether or not the loop finishes.
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Holds the text of all three records for the current row, so that they are written
        ' together in a single call.
        Dim strOUT As String = ""

        ' The aliases (tb1_xxx) are the names the loop reads by, so renaming a column here means
        ' changing every dr("tb1_...") that uses it. The J columns are listed in the same order in
        ' which they are written out.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.NENDO  as tb1_NENDO "
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0013 as tb1_J0013"
        SQL += ",tb1.J0015 as tb1_J0015"
        SQL += ",tb1.J0016 as tb1_J0016"
        SQL += ",tb1.J0017 as tb1_J0017"
        SQL += ",tb1.J0018 as tb1_J0018"
        SQL += ",tb1.J0019 as tb1_J0019"
        SQL += ",tb1.J0021 as tb1_J0021"
        SQL += ",tb1.J0022 as tb1_J0022"
        SQL += ",tb1.J0023 as tb1_J0023"
        SQL += ",tb1.J0025 as tb1_J0025"
        SQL += ",tb1.J0026 as tb1_J0026"
        SQL += ",tb1.J0027 as tb1_J0027"
        SQL += ",tb1.J0028 as tb1_J0028"
        SQL += ",tb1.J0029 as tb1_J0029"
        SQL += ",tb1.J0031 as tb1_J0031"
        SQL += ",tb1.J0032 as tb1_J0032"
        SQL += ",tb1.J0033 as tb1_J0033"
        SQL += ",tb1.J0035 as tb1_J0035"
        SQL += ",tb1.J0036 as tb1_J0036"
        SQL += ",tb1.J0037 as tb1_J0037"
        SQL += ",tb1.J0038 as tb1_J0038"
        SQL += ",tb1.J0039 as tb1_J0039"
        SQL += ",tb1.J0041 as tb1_J0041"
        SQL += ",tb1.J0042 as tb1_J0042"
        SQL += ",tb1.J0043 as tb1_J0043"
        SQL += ",tb1.J0045 as tb1_J0045"
        SQL += ",tb1.J0046 as tb1_J0046"
        SQL += ",tb1.J0047 as tb1_J0047"
        SQL += ",tb1.J0048 as tb1_J0048"
        SQL += ",tb1.J0049 as tb1_J0049"
        SQL += ",tb1.J0051 as tb1_J0051"
        SQL += ",tb1.J0052 as tb1_J0052"
        SQL += ",tb1.J0053 as tb1_J0053"
        SQL += ",tb1.J0055 as tb1_J0055"
        SQL += ",tb1.J0056 as tb1_J0056"
        SQL += ",tb1.J0057 as tb1_J0057"
        SQL += ",tb1.J0058 as tb1_J0058"
        SQL += ",tb1.J0059 as tb1_J0059"
        SQL += ",tb1.J0061 as tb1_J0061"
        SQL += ",tb1.J0062 as tb1_J0062"
        SQL += ",tb1.J0063 as tb1_J0063"
        SQL += ",tb1.J0071 as tb1_J0071"
        SQL += ",tb1.J0072 as tb1_J0072"
        SQL += ",tb1.J0073 as tb1_J0073"
        SQL += ",tb1.J0075 as tb1_J0075"
        SQL += ",tb1.J0076 as tb1_J0076"
        SQL += ",tb1.J0078 as tb1_J0078"
        SQL += ",tb1.J0079 as tb1_J0079"
        SQL += ",tb1.J0081 as tb1_J0081"
        SQL += ",tb1.J0082 as tb1_J0082"
        SQL += ",tb1.J0083 as tb1_J0083"
        SQL += ",tb1.J0085 as tb1_J0085"
        SQL += ",tb1.J0086 as tb1_J0086"
        SQL += ",tb1.J0088 as tb1_J0088"
        SQL += ",tb1.J0089 as tb1_J0089"
        SQL += ",tb1.J0091 as tb1_J0091"
        SQL += ",tb1.J0092 as tb1_J0092"
        SQL += ",tb1.J0093 as tb1_J0093"
        SQL += ",tb1.J0095 as tb1_J0095"
        SQL += ",tb1.J0096 as tb1_J0096"
        SQL += ",tb1.J0098 as tb1_J0098"
        SQL += ",tb1.J0099 as tb1_J0099"
        SQL += ",tb1.J0101 as tb1_J0101"
        SQL += ",tb1.J0102 as tb1_J0102"
        SQL += ",tb1.J0103 as tb1_J0103"
        SQL += ",tb1.J0105 as tb1_J0105"
        SQL += ",tb1.J0106 as tb1_J0106"
        SQL += ",tb1.J0108 as tb1_J0108"
        SQL += ",tb1.J0109 as tb1_J0109"
        SQL += ",tb1.J0111 as tb1_J0111"
        SQL += ",tb1.J0112 as tb1_J0112"
        SQL += ",tb1.J0113 as tb1_J0113"
        SQL += ",tb1.J0115 as tb1_J0115"
        SQL += ",tb1.J0116 as tb1_J0116"
        SQL += ",tb1.J0118 as tb1_J0118"
        SQL += ",tb1.J0119 as tb1_J0119"
        SQL += ",tb1.J0121 as tb1_J0121"
        SQL += ",tb1.J0122 as tb1_J0122"
        SQL += ",tb1.J0123 as tb1_J0123"
        SQL += ",tb1.J0131 as tb1_J0131"
        SQL += ",tb1.J0132 as tb1_J0132"
        SQL += ",tb1.J0133 as tb1_J0133"
        SQL += ",tb1.J0135 as tb1_J0135"
        SQL += ",tb1.J0136 as tb1_J0136"
        SQL += ",tb1.J0137 as tb1_J0137"
        SQL += ",tb1.J0138 as tb1_J0138"
        SQL += ",tb1.J0139 as tb1_J0139"
        SQL += ",tb1.J0141 as tb1_J0141"
        SQL += ",tb1.J0142 as tb1_J0142"
        SQL += ",tb1.J0143 as tb1_J0143"
        SQL += ",tb1.J0145 as tb1_J0145"
        SQL += ",tb1.J0146 as tb1_J0146"
        SQL += ",tb1.J0147 as tb1_J0147"
        SQL += ",tb1.J0148 as tb1_J0148"
        SQL += ",tb1.J0149 as tb1_J0149"
        SQL += ",tb1.J0151 as tb1_J0151"
        SQL += ",tb1.J0152 as tb1_J0152"
        SQL += ",tb1.J0161 as tb1_J0161"
        SQL += ",tb1.J0162 as tb1_J0162"
        SQL += ",tb1.J0163 as tb1_J0163"
        SQL += ",tb1.J0165 as tb1_J0165"
        SQL += ",tb1.J0166 as tb1_J0166"
        SQL += ",tb1.J0167 as tb1_J0167"
        SQL += ",tb1.J0168 as tb1_J0168"
        SQL += ",tb1.J0169 as tb1_J0169"
        SQL += ",tb1.J0171 as tb1_J0171"
        SQL += ",tb1.J0172 as tb1_J0172"
        SQL += ",tb1.J0173 as tb1_J0173"
        SQL += ",tb1.J0175 as tb1_J0175"
        SQL += ",tb1.J0176 as tb1_J0176"
        SQL += ",tb1.J0177 as tb1_J0177"
        SQL += ",tb1.J0178 as tb1_J0178"
        SQL += ",tb1.J0179 as tb1_J0179"
        SQL += ",tb1.J0181 as tb1_J0181"
        SQL += ",tb1.J0182 as tb1_J0182"
        SQL += ",tb1.J0191 as tb1_J0191"
        SQL += ",tb1.J0192 as tb1_J0192"
        SQL += ",tb1.J0193 as tb1_J0193"
        ' Both WHERE branches below share the same tail: the row's insurer must exist in 保険者マスタ
        ' for the same prefecture, its 報告マスタ J_FPD flag must equal 1, and HCD must not be one of
        ' the listed codes from 901 to 914. The two branches must be kept in step.
        SQL += " from JISY0813 as tb1 "
        ' In VB, a Nothing string compares equal to "", so a missing insurer number also takes the
        ' all-insurers branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted text after SqlText07031 doubles any single quotes. The
            ' prefecture number is placed unquoted, after SqlInteger07031 has turned it into plain
            ' invariant digits. The J_FPD subquery is scalar: if no 報告マスタ row matches, it yields
            ' NULL and the source row is dropped.
            SQL += " where " &
            " tb1.NENDO between '" & SqlText07031(g開始年度) & "' and '" & SqlText07031(g終了年度) & "'" &
            "   and   tb1.TCD=" & SqlInteger07031(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
            " and " &
            "  " &
            "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and " &
            "  " &
            "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
            " and  " &
            " HCD=tb1.HCD)=1" &
            " and  (tb1.HCD<>'901'" &
            " and tb1.HCD<>'902'" &
            " and tb1.HCD<>'903'" &
            " and tb1.HCD<>'904'" &
            " and tb1.HCD<>'905'" &
            " and tb1.HCD<>'906'" &
            " and tb1.HCD<>'907'" &
            " and tb1.HCD<>'908'" &
            " and tb1.HCD<>'909'" &
            " and tb1.HCD<>'910'" &
            " and tb1.HCD<>'911'" &
            " and tb1.HCD<>'912'" &
            " and tb1.HCD<>'913'" &
            " and tb1.HCD<>'914')"
        Else
            ' The same filter as the first branch, plus an equality test on HCD. The insurer
            ' number goes through SqlInteger07031, so a value such as "07" is sent as 7.
            SQL += " where " &
            " tb1.NENDO between '" & SqlText07031(g開始年度) & "' and '" & SqlText07031(g終了年度) & "'" &
            "   and   tb1.TCD=" & SqlInteger07031(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
            "   and   tb1.HCD=" & SqlInteger07031(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
            " and " &
            "  " &
            "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and " &
            "  " &
            "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
            " and  " &
            " HCD=tb1.HCD)=1" &
            " and  (tb1.HCD<>'901'" &
            " and tb1.HCD<>'902'" &
            " and tb1.HCD<>'903'" &
            " and tb1.HCD<>'904'" &
            " and tb1.HCD<>'905'" &
            " and tb1.HCD<>'906'" &
            " and tb1.HCD<>'907'" &
            " and tb1.HCD<>'908'" &
            " and tb1.HCD<>'909'" &
            " and tb1.HCD<>'910'" &
            " and tb1.HCD<>'911'" &
            " and tb1.HCD<>'912'" &
            " and tb1.HCD<>'913'" &
            " and tb1.HCD<>'914') "
        End If
        ' The rows arrive ordered by prefecture and then by insurer, and the file keeps that order
        ' because records are written as they are read.
        SQL += " ORDER BY TCD ASC , HCD ASC "
        ' The function's result stays False until the Try block completes; any failure leaves
        ' through the rethrow in Catch rather than by returning.
        DJOY07031 = False

        ' The writer is declared outside the Try so that Finally can close it after a failure.
        Dim iFs As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Every character this method writes is ASCII digits,
            ' signs or spaces, so each character takes one byte in the file.
            Dim enc As System.Text.Encoding =
              System.Text.Encoding.GetEncoding(932)
            ' OUTCNT counts the source rows written. It is reset here and read again in Finally to
            ' decide whether the file is deleted.
            OUTCNT = 0
            ' Passing False overwrites any existing file at gPATH. The file is created before the
            ' query runs, so it exists even when no rows come back; Finally deletes it in that
            ' case.
            iFs = New System.IO.StreamWriter(gPATH, False, enc)

            dr = dbj.ExecuteSql2(SQL)

            ' When no rows match, nothing is written, OUTCNT stays 0, and Finally deletes the
            ' empty file.
            If dr.HasRows Then
                While dr.Read
                    Dim wY As Date = dr("tb1_NENDO")

                    Dim YY As String
                    Dim tcd As String
                    Dim hcd As String
                    Dim wHCD As String
                    Dim SHIKUCHOSON As String
                    Dim DD As String
                    Dim TUKA As String
                    Dim yymm As String

                    ' The two-digit year for the record 02 and 03 headers, taken from the row's
                    ' NENDO. It must parse as a date, or the row throws and the whole export
                    ' fails.
                    YY = DateTime.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Pads the prefecture number to two digits, so 7 becomes "07". Val reads the
                    ' leading number and ignores any trailing text.
                    tcd = Val(dr("tb1_TCD")).ToString("00")


                    ' Looks up the insurer's OLDHCD. A result of "0" is treated like an empty one,
                    ' and either way the row's own HCD is used. Any other value replaces HCD in
                    ' the header.
                    hcd = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    If hcd = "0" Then
                        hcd = ""
                    End If
                    If hcd = "" Then
                        wHCD = dr("tb1_HCD")
                    Else
                        wHCD = hcd
                    End If

                    ' Pads the header insurer number to three digits, so 45 becomes "045". A value
                    ' of 1000 or more would widen the header past 100 characters.
                    SHIKUCHOSON = Val(wHCD).ToString("000")
                    ' The file-creation date is read again for each row. A run that passes
                    ' midnight therefore stamps later rows with the next day.
                    DD = DateTime.Today.ToString("yyMMdd")
                    ' The one-digit DIV value from 保険者マスタ for this insurer and prefecture. A value
                    ' of 10 or more would print two digits and shift every later field by one.
                    TUKA = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    Dim kjh As Decimal
                    ' The range test uses the row's own HCD, not the OLDHCD replacement. HCD 1 to
                    ' 299 reads the 基礎率 row with 区分コード 09, 300 to 887 reads the row with 区分コード 13,
                    ' and anything else gets 0.
                    If dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299 Then
                        ' The rate is scaled by 100000000 to become a whole-number field. For
                        ' example, a rate of 0.0123 becomes 1230000 and is written as
                        ' "0000001230000".
                        kjh = Refer2("基礎率", "率", "年度='" & dr("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000
                    ElseIf dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887 Then
                        kjh = Refer2("基礎率", "率", "年度='" & dr("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000  '2008/11/14
                    Else
                        kjh = 0
                    End If
                    ' kjh goes through a string so that the same sign-and-digits code used for the
                    ' reader columns can format it. CStr and Decimal.Parse both use the current
                    ' culture, so the value comes back unchanged.
                    yymm = CStr(kjh)
                    '-------------------1------------------------
                    strOUT = ""
                    ' Record 1 builds its header inline, except DD, instead of using YY, tcd,
                    ' SHIKUCHOSON and TUKA. Records 2 and 3 use those variables, so both places
                    ' must give the same values and must be changed together.
                    strOUT += DateTime.Parse(dr("tb1_NENDO")).ToString("yy")  '1.年度
                    strOUT += Val(dr("tb1_TCD")).ToString("00")  '2.都道府県番号
                    strOUT += Val(wHCD).ToString("000")  '3.支払基金郡市区番号
                    ' The record type follows the insurer number in the header. Records 02 and 03
                    ' use "02" and "03" in the same position.
                    strOUT += "01"
                    ' Header fields 5 to 7 give six characters of date, one of DIV and 84 spaces.
                    ' Together with the year, prefecture, insurer and type, this makes a
                    ' 100-character header.
                    strOUT += DD  ' 5.書類作成年月日        2       N        2008/11/12
                    strOUT += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")  ' 6.被再保険者被扶養者区分        1       N        2008/11/12
                    strOUT += Space(84)  ' 7.予備        84        X        2008/11/12
                    ' The first amount in record 01 is the scaled rate. Each amount field is a
                    ' sign character ("0" when the value is at least 0, "-" otherwise) followed by
                    ' the absolute value in 12 digits. For example, -1234 becomes "-000000001234".
                    ' Decimal's custom format rounds away any fraction.
                    strOUT += If(yymm >= 0, "0", "-") & Math.Abs(Decimal.Parse(yymm)).ToString("000000000000")
                    ' The J column amounts follow in column order. A value whose absolute size
                    ' reaches 10^12 prints more than 12 digits and lengthens the record, because
                    ' nothing truncates it.
                    strOUT += If(dr("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000")
                    strOUT += If(dr("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000")
                    strOUT += If(dr("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000")
                    strOUT += If(dr("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000")
                    strOUT += If(dr("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000")

                    '  17.3夜以上入院費用の額    12     N     2008/11/12
                    strOUT += If(dr("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0017"))).ToString("000000000000")
                    '18.上記のうち軽減額（長期）　12　N　2008/11/12
                    strOUT += If(dr("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000")
                    '19.上記のうち旧ただし書き分該当額　12　N　2008/11/12
                    strOUT += If(dr("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000")
                    ' 20.6夜以上入院費用の額（長期）        12        N        2008/11/12
                    strOUT += If(dr("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000")
                    ' 21.上記のうち軽減額（長期）        12        N        2008/11/12
                    strOUT += If(dr("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000")
                    '22.上記のうち旧ただし書き分該当額        12        N        2008/11/12
                    strOUT += If(dr("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000")
                    '23.3夜以上2夜以内入院費用の額（長期）12 N 2008/11/12
                    strOUT += If(dr("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0025"))).ToString("000000000000")
                    '上記のうち軽減額（長期）        12        N        2008/11/12
                    strOUT += If(dr("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000")
                    '3.上記のうち旧ただし書き分該当額　12　N　2008/11/12
                    strOUT += If(dr("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0027"))).ToString("000000000000")
                    '24. 3夜以上4夜以内入院費用の額(高額該当分再掲） 12 N 2008/11/12 
                    strOUT += If(dr("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0028"))).ToString("000000000000")
                    '5.移送費の額（長期）　12　N　2008/11/12
                    strOUT += If(dr("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0029"))).ToString("000000000000")
                    '26.療養費の額（長期） 12 N 2008/11/12
                    strOUT += If(dr("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0031"))).ToString("000000000000")
                    '27.上記のうち軽減額（長期）12 N 2008/11/12
                    strOUT += If(dr("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000")
                    '28.上記のうち旧ただし書き分該当額（長期）　12　N　2008/11/12
                    strOUT += If(dr("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0033"))).ToString("000000000000")
                    '29.療養費の額（一部負担額が標準3割と異なる被保険者の場合）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0035"))).ToString("000000000000")
                    '30.上記のうち軽減額（一部負担額が標準3割と異なる被保険者の場合） 12 N 2008/11/12
                    strOUT += If(dr("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0036"))).ToString("000000000000")
                    '31.上記のうち旧ただし書き分該当額（一部負担額が標準3割と異なる被保険者の場合）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0037"))).ToString("000000000000")
                    '32.高額療養費の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0038"))).ToString("000000000000")
                    '33.上記のうち一般の方分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0039"))).ToString("000000000000")
                    '34.上記のうち市町村民税非課税者分で所得区分Ⅰを除く　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0041"))).ToString("000000000000")
                    '35.上記のうち所得区分Ⅰの方分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000")
                    '36.旧高額療養費　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0043"))).ToString("000000000000")
                    '37.療養費の額（高額療養費該当分）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0045"))).ToString("000000000000")
                    '38.上記のうち軽減額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0046"))).ToString("000000000000")
                    '39.上記のうち旧ただし書き分該当額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0047"))).ToString("000000000000")
                    '40.3夜以上2夜以内入院費用の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0048"))).ToString("000000000000")
                    '41.上記のうち軽減額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0049"))).ToString("000000000000")
                    '42.3夜以上4夜以内入院費用の額（高額該当分再掲）12     N     2008/11/12
                    strOUT += If(dr("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000")
                    '43.上記のうち軽減額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000")
                    '44.その他の療養費の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000")
                    '45.上記のうち軽減額（その他療養）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0055"))).ToString("000000000000")
                    '46.上記のうち旧ただし書き分該当額（その他療養）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000")
                    '47.食事療養標準負担額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0057"))).ToString("000000000000")
                    '48.上記のうち軽減額（食事）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0058"))).ToString("000000000000")
                    '49.高額療養費計算上の食事療養標準負担額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0059"))).ToString("000000000000")
                    '50.助産（出産育児一時金）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000")
                    '51.上記のうち軽減額（助産）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000")
                    '52.上記のうち旧ただし書き分該当額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0063") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000")
                    ' Record 01 holds 44 amounts of 13 characters (572) after the 100-character
                    ' header. These 352 spaces bring it to 1024 characters.
                    strOUT += Space(352)
                    ' vbNewLine is CR LF. Each record therefore takes 1026 bytes in the file,
                    ' including its line end.
                    strOUT += vbNewLine


                    ' Record 02 reuses the header values computed above. Only the type differs, so
                    ' it stays aligned with record 01 for the same source row.
                    strOUT += YY
                    strOUT += tcd
                    strOUT += SHIKUCHOSON
                    strOUT += "02"

                    strOUT += DD
                    strOUT += TUKA

                    ' The same 84-space reserve as in the record 01 header, which keeps the
                    ' amounts starting at character 101 in every record type.
                    strOUT += Space(84)

                    '1.現物給付（食事・生活療養を除く）のうち入院外来分の額　12 N　2008/11/12
                    strOUT += If(dr("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000")
                    '2.1のうち自己負担額 12 N 2008/11/12
                    strOUT += If(dr("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000")
                    '3.再掲7～9歳以下のうち入院外来分の額（自己負担額） 12 N 2008/11/12
                    strOUT += If(dr("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000")
                    '4.上記のうち入院分の額（自己負担額） 12 N 2008/11/12
                    strOUT += If(dr("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0075"))).ToString("000000000000")
                    '5.上記のうち入院以外の額（自己負担額）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000")
                    '6.小学校入学前のうち入院外来分の額（自己負担額）12     N       2008/11/12
                    strOUT += If(dr("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0078"))).ToString("000000000000")
                    '7.上記のうち入院分の額(自己負担額）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0079"))).ToString("000000000000")
                    '8.上記のうち入院以外分の額（自己負担額）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000")
                    '9.3歳以上未就学者のうち入院外来分の場合（自己負担額）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000")
                    '10.上記の金額のうち患者申請分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000")
                    '11.3歳未満の小学校入学前の入院外来分のうち、7歳未満分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0085"))).ToString("000000000000")
                    '12.上記の金額のうち患者申請分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000")
                    '13.3歳未満の小学校入学前の入院分のうち、7歳未満分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0088"))).ToString("000000000000")
                    '14.上記の金額のうち患者申請分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0089"))).ToString("000000000000")
                    '15.3歳未満の小学校入学前の入院以外のうち7歳未満分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000")
                    '16.3歳未満の小学校入学前の入院以外のうち7歳未満分（一部負担金が標準3割と異なる現物給付分）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000")
                    '17.上記の金額のうち患者申請分　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000")
                    '18.食事・生活療養を除く現物給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0095"))).ToString("000000000000")
                    '19.　上記のうち、一部負担金が標準3割と異なる現物給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000")
                    '20.食事・生活療養を除く現物給付のうち　差額給付を含む入院外来分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0098"))).ToString("000000000000")
                    '21.上記のうち生保適用分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0099"))).ToString("000000000000")
                    '22.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）　　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000")
                    '23.　上記のうち、一部負担金が標準3割と異なる現物給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000")
                    '24.食事・生活療養を除く現物給付のうち　差額給付を含む入院分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000")
                    '25.上記のうち　生保適用分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0105"))).ToString("000000000000")
                    '26.1.　戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）　　　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000")
                    '27.上記のうち、一部負担額が標準3割と異なる現物給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0108"))).ToString("000000000000")
                    '28.食事・生活療養を除く現物給付のうち　差額給付を含む　入院以外の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0109"))).ToString("000000000000")
                    '29.上記のうち　生保適用分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000")
                    '30.　上記のうち　戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）　　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000")
                    '31.上記のうち、一部負担額が標準3割と異なる現物給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000")
                    '32.食事・生活療養を除く現物給付のうち　入院外来差額給付分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000")
                    '33.上記のうち　生保適用分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0116"))).ToString("000000000000")
                    '34.上記のうち　戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0118"))).ToString("000000000000")
                    '35. 上記のうち、一部負担額が標準3割と異なる現物給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0119"))).ToString("000000000000")
                    '36.食事・生活療養を除く現物給付のうち入院差額給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000")
                    '37.上記のうち　生保適用分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000")
                    '38.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）12     N     2008/11/12
                    strOUT += If(dr("tb1_J0123") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000")
                    ' Record 02 holds 38 amounts (494 characters) after the header. These 430
                    ' spaces bring it to 1024 characters.
                    strOUT += Space(430)
                    strOUT += vbNewLine


                    ' Record 03 starts with the same shared header, with type "03".
                    strOUT += YY
                    strOUT += tcd
                    strOUT += SHIKUCHOSON
                    strOUT += "03"

                    strOUT += DD
                    strOUT += TUKA

                    strOUT += Space(84)

                    '  39.B発行額(食事・生活療養を除く）　入院外来分の額  12 N 2008/11/12
                    strOUT += If(dr("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0131"))).ToString("000000000000")
                    '40.上記のうち　生保適用分の額  12 N 2008/11/12
                    strOUT += If(dr("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000")
                    '41.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）12     N     2008/11/12
                    strOUT += If(dr("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0133"))).ToString("000000000000")
                    '42.B発行額（食事・生活療養を除く）　入院分の額12     N     2008/11/12
                    strOUT += If(dr("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0135"))).ToString("000000000000")
                    '43..上記のうち　生保適用分の額  12 N 2008/11/12
                    strOUT += If(dr("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0136"))).ToString("000000000000")
                    '44.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）12     N     2008/11/12
                    strOUT += If(dr("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0137"))).ToString("000000000000")
                    '45.B発行額（食事・生活療養を除く）入院以外の額    12 N 2008/11/12
                    strOUT += If(dr("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0138"))).ToString("000000000000")
                    ' J0139 sits between the J0138 and J0141 fields in record 03. Dropping it
                    ' would shift every later amount by 13 characters.
                    strOUT += If(dr("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0139"))).ToString("000000000000")
                    '46.上記のうち　生保適用分の額   12 N 2008/11/12
                    strOUT += If(dr("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0141"))).ToString("000000000000")
                    '47.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000")
                    '48.B発行額（食事・生活療養を除く）入院外来差額給付分の額 12 N 2008/11/12 
                    strOUT += If(dr("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0143"))).ToString("000000000000")
                    '49.上記のうち　生保適用分の額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0145"))).ToString("000000000000")
                    '50.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）12 N 2008/11/12
                    strOUT += If(dr("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0146"))).ToString("000000000000")
                    '51.B発行額(食事・生活療養を除く）入院差額給付額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0147"))).ToString("000000000000")
                    '52.上記のうち　生保適用分の額   12 N 2008/11/12
                    strOUT += If(dr("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0148"))).ToString("000000000000")
                    '53.上記のうち戦傷病者特別措置分の額（精神通院・7対1入院基本料（B011-3ロ）・薬満たい用加算（B001-2-12）を除く）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0149"))).ToString("000000000000")
                    '54.Bの食事療養に係る額　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000")
                    '55.上記のうち　生保適用者分の額（再掲）（1. 2. 3. 4以外の被保険者であって、生保適用者（単給分を含む）であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000")
                    '56.2入院時食事療養費に係る額（特別徴収額）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000")
                    '57.上記のうち　生保適用者分の額（再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000")
                    '58.生活療養に係る額（食費）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000")
                    '59.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用者（単給分を含む）であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000")
                    '60.生活療養に係る額（居住費）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0166"))).ToString("000000000000")
                    '61.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0167"))).ToString("000000000000")
                    '62.入院時生活療養に係る額（毎経）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0168"))).ToString("000000000000")
                    '63.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0169"))).ToString("000000000000")
                    '64.入院時生活療養に係る額（食費）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000")
                    '65.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000")
                    '66.入院時生活療養に係る額（食費のうち児童に係る特別の所得区分）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000")
                    '67.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12
                    strOUT += If(dr("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000")
                    '68.入院時生活療養に係る額（毎面）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0176"))).ToString("000000000000")
                    '69.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0177"))).ToString("000000000000")
                    '70.生活療養に係る額（現役並みⅡ・Ⅲの所得区分）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0178"))).ToString("000000000000")
                    '71.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0179"))).ToString("000000000000")
                    '72.（再掲）入院時生活療養に係る額（現役並みⅡ・Ⅲの所得区分）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000")
                    '73.上記のうち　生保適用者分の額（非再掲）（1. 2. 3. 4以外の被保険者であって、生保適用であるもの）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000")
                    '74.Bの出産育児一時金に係る額（「認定証提出の場合」）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000")
                    '75.上記のうち　生保適用者分の額（再掲）　12 N 2008/11/12
                    strOUT += If(dr("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000")
                    '76.Bの出産育児一時金に係る額(「直接支払い制度」及び「受取代理制度」の場合）　12 N
                    strOUT += If(dr("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J0193") * 100000000)).ToString("000000000000")
                    ' Record 03 holds 39 amounts (507 characters) after the header. These 417
                    ' spaces bring it to 1024 characters.
                    strOUT += Space(417)
                    strOUT += vbNewLine

                    ' All three records for a row are written in one call. A row that fails while
                    ' its text is being built therefore adds nothing to the file.
                    iFs.Write(strOUT)
                    ' OUTCNT counts source rows, not records: each increment stands for three
                    ' lines in the file.
                    OUTCNT += 1
                End While
            End If

            ' Closes the writer on the normal path before Finally runs. Finally closes it again,
            ' and closing a StreamWriter a second time does nothing.
            iFs.Close()
        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original exception as
            ' InnerException, so callers see where the export stopped.
            Throw New Exception("DJOY07031 " & ex.Message, ex)
        Finally
            If Not iFs Is Nothing Then
                iFs.Close()
            End If
            ' Finally runs on failure too. With no rows written the file is removed; otherwise the
            ' file stays and the rows already written are added to JISCNT, even after an
            ' exception.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' The reader is disposed last, after the file work. It is Nothing when the query
            ' itself threw.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so True means the file was written or was
        ' removed because it was empty.
        DJOY07031 = True
    End Function

    ''' <summary>
    ''' Prepares a value to sit between single quotes in the SQL. Nothing becomes an empty string,
    ''' and each ' is doubled, so O'X becomes O''X.
    ''' </summary>
    Private Shared Function SqlText07031(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses with the invariant culture and writes digits back out. Leading and trailing white
    ''' space and a leading sign are allowed, so " 07 " becomes "7". Nothing, empty or non-numeric
    ''' text throws, and the export stops before the file is opened.
    ''' </summary>
    Private Shared Function SqlInteger07031(ByVal value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
