' Exports rows of JISY0832 for a range of years and one prefecture, optionally narrowed to one
' insurer, into a fixed-width Shift_JIS text file with three lines per row, tagged 01, 02 and 03.
' DJOY07026 builds the query, reads the rows in order, and looks up an insurer code, a DIV digit
' and a rate through Refer and Refer2 for each row. It then formats every amount as a sign
' character followed by twelve digits. It works with two counters it does not declare: it resets
' OUTCNT and counts written rows in it, then adds OUTCNT to the running total JISCNT. When nothing
' is written the file is deleted, and errors are rethrown with the method name prefixed after the
' writer and reader are released.
Imports TALBETRA.CmnMod
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30
    '********************************************************************************************
    '機能：財政状況総括表　departmemt.txt
    '
    '引数：
    '
    '
    '機能説明:
    '
    '備考：
    '　　　　7.2 対応
    '
    '********************************************************************************************
    Function DJOY07026(g開始年度 As String, g終了年度 As String, gPATH As String _
                      , gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts False, but the method only ever returns True. Failure is signalled by the
        ' exception thrown from the Catch block, not by this value.
        Dim WW_RetVal As Boolean
        ' Kept as Nothing until the query runs, so the Finally block can tell whether there is a
        ' reader to dispose.
        Dim MyReader As OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        Dim wstr As String = ""

        ' Every alias selected here is read by name in the loop below. Adding or removing an
        ' amount column means changing the SELECT list, the matching formatting line, and the
        ' space padding of that record.
        SQLStr = "select "
        SQLStr += " tb1.NENDO as tb1_NENDO"
        SQLStr += ",tb1.TCD as tb1_TCD"
        SQLStr += ",tb1.HCD as tb1_HCD"
        SQLStr += ",tb1.NENDO  as tb1_NENDO "
        SQLStr += ",tb1.J0011 as tb1_J0011"
        SQLStr += ",tb1.J0012 as tb1_J0012"
        SQLStr += ",tb1.J0013 as tb1_J0013"
        SQLStr += ",tb1.J0015 as tb1_J0015"
        SQLStr += ",tb1.J0016 as tb1_J0016"
        SQLStr += ",tb1.J0017 as tb1_J0017"
        SQLStr += ",tb1.J0018 as tb1_J0018"
        SQLStr += ",tb1.J0019 as tb1_J0019"
        SQLStr += ",tb1.J0021 as tb1_J0021"
        SQLStr += ",tb1.J0022 as tb1_J0022"
        SQLStr += ",tb1.J0023 as tb1_J0023"
        SQLStr += ",tb1.J0025 as tb1_J0025"
        SQLStr += ",tb1.J0026 as tb1_J0026"
        SQLStr += ",tb1.J0027 as tb1_J0027"
        SQLStr += ",tb1.J0028 as tb1_J0028"
        SQLStr += ",tb1.J0029 as tb1_J0029"
        SQLStr += ",tb1.J0031 as tb1_J0031"
        SQLStr += ",tb1.J0032 as tb1_J0032"
        SQLStr += ",tb1.J0033 as tb1_J0033"
        SQLStr += ",tb1.J0035 as tb1_J0035"
        SQLStr += ",tb1.J0036 as tb1_J0036"
        SQLStr += ",tb1.J0037 as tb1_J0037"
        SQLStr += ",tb1.J0038 as tb1_J0038"
        SQLStr += ",tb1.J0039 as tb1_J0039"
        SQLStr += ",tb1.J0041 as tb1_J0041"
        SQLStr += ",tb1.J0042 as tb1_J0042"
        SQLStr += ",tb1.J0043 as tb1_J0043"
        SQLStr += ",tb1.J0045 as tb1_J0045"
        SQLStr += ",tb1.J0046 as tb1_J0046"
        SQLStr += ",tb1.J0047 as tb1_J0047"
        SQLStr += ",tb1.J0048 as tb1_J0048"
        SQLStr += ",tb1.J0049 as tb1_J0049"
        SQLStr += ",tb1.J0051 as tb1_J0051"
        SQLStr += ",tb1.J0052 as tb1_J0052"
        SQLStr += ",tb1.J0053 as tb1_J0053"
        SQLStr += ",tb1.J0055 as tb1_J0055"
        SQLStr += ",tb1.J0056 as tb1_J0056"
        SQLStr += ",tb1.J0057 as tb1_J0057"
        SQLStr += ",tb1.J0058 as tb1_J0058"
        SQLStr += ",tb1.J0059 as tb1_J0059"
        SQLStr += ",tb1.J0061 as tb1_J0061"
        SQLStr += ",tb1.J0062 as tb1_J0062"
        SQLStr += ",tb1.J0071 as tb1_J0071"
        SQLStr += ",tb1.J0072 as tb1_J0072"
        SQLStr += ",tb1.J0073 as tb1_J0073"
        SQLStr += ",tb1.J0075 as tb1_J0075"
        SQLStr += ",tb1.J0076 as tb1_J0076"
        SQLStr += ",tb1.J0078 as tb1_J0078"
        SQLStr += ",tb1.J0079 as tb1_J0079"
        SQLStr += ",tb1.J0081 as tb1_J0081"
        SQLStr += ",tb1.J0082 as tb1_J0082"
        SQLStr += ",tb1.J0083 as tb1_J0083"
        SQLStr += ",tb1.J0085 as tb1_J0085"
        SQLStr += ",tb1.J0086 as tb1_J0086"
        SQLStr += ",tb1.J0088 as tb1_J0088"
        SQLStr += ",tb1.J0089 as tb1_J0089"
        SQLStr += ",tb1.J0091 as tb1_J0091"
        SQLStr += ",tb1.J0092 as tb1_J0092"
        SQLStr += ",tb1.J0093 as tb1_J0093"
        SQLStr += ",tb1.J0095 as tb1_J0095"
        SQLStr += ",tb1.J0096 as tb1_J0096"
        SQLStr += ",tb1.J0098 as tb1_J0098"
        SQLStr += ",tb1.J0099 as tb1_J0099"
        SQLStr += ",tb1.J0101 as tb1_J0101"
        SQLStr += ",tb1.J0102 as tb1_J0102"
        SQLStr += ",tb1.J0103 as tb1_J0103"
        SQLStr += ",tb1.J0105 as tb1_J0105"
        SQLStr += ",tb1.J0106 as tb1_J0106"
        SQLStr += ",tb1.J0108 as tb1_J0108"
        SQLStr += ",tb1.J0109 as tb1_J0109"
        SQLStr += ",tb1.J0111 as tb1_J0111"
        SQLStr += ",tb1.J0112 as tb1_J0112"
        SQLStr += ",tb1.J0113 as tb1_J0113"
        SQLStr += ",tb1.J0115 as tb1_J0115"
        SQLStr += ",tb1.J0116 as tb1_J0116"
        SQLStr += ",tb1.J0118 as tb1_J0118"
        SQLStr += ",tb1.J0119 as tb1_J0119"
        SQLStr += ",tb1.J0121 as tb1_J0121"
        SQLStr += ",tb1.J0122 as tb1_J0122"
        SQLStr += ",tb1.J0131 as tb1_J0131"
        SQLStr += ",tb1.J0132 as tb1_J0132"
        SQLStr += ",tb1.J0133 as tb1_J0133"
        SQLStr += ",tb1.J0135 as tb1_J0135"
        SQLStr += ",tb1.J0136 as tb1_J0136"
        SQLStr += ",tb1.J0137 as tb1_J0137"
        SQLStr += ",tb1.J0138 as tb1_J0138"
        SQLStr += ",tb1.J0139 as tb1_J0139"
        SQLStr += ",tb1.J0141 as tb1_J0141"
        SQLStr += ",tb1.J0142 as tb1_J0142"
        SQLStr += ",tb1.J0143 as tb1_J0143"
        SQLStr += ",tb1.J0145 as tb1_J0145"
        SQLStr += ",tb1.J0146 as tb1_J0146"
        SQLStr += ",tb1.J0147 as tb1_J0147"
        SQLStr += ",tb1.J0148 as tb1_J0148"
        SQLStr += ",tb1.J0149 as tb1_J0149"
        SQLStr += ",tb1.J0151 as tb1_J0151"
        SQLStr += ",tb1.J0152 as tb1_J0152"
        SQLStr += ",tb1.J0161 as tb1_J0161"
        SQLStr += ",tb1.J0162 as tb1_J0162"
        SQLStr += ",tb1.J0163 as tb1_J0163"
        SQLStr += ",tb1.J0165 as tb1_J0165"
        SQLStr += ",tb1.J0166 as tb1_J0166"
        SQLStr += ",tb1.J0167 as tb1_J0167"
        SQLStr += ",tb1.J0168 as tb1_J0168"
        SQLStr += ",tb1.J0169 as tb1_J0169"
        SQLStr += ",tb1.J0171 as tb1_J0171"
        SQLStr += ",tb1.J0172 as tb1_J0172"
        SQLStr += ",tb1.J0173 as tb1_J0173"
        SQLStr += ",tb1.J0175 as tb1_J0175"
        SQLStr += ",tb1.J0176 as tb1_J0176"
        SQLStr += ",tb1.J0177 as tb1_J0177"
        SQLStr += ",tb1.J0178 as tb1_J0178"
        SQLStr += ",tb1.J0179 as tb1_J0179"
        SQLStr += ",tb1.J0181 as tb1_J0181"
        SQLStr += ",tb1.J0182 as tb1_J0182"
        SQLStr += ",tb1.J0191 as tb1_J0191"
        SQLStr += ",tb1.J0192 as tb1_J0192"
        SQLStr += ",tb1.J0193 as tb1_J0193"

        SQLStr += " from JISY0832 as tb1 "

        ' With no insurer code, every insurer of the prefecture is exported. The year bounds have
        ' their single quotes doubled. The prefecture code goes through Val, so "013" becomes 13
        ' and an empty or non-numeric code becomes 0. A row with no 報告マスタ entry makes the subquery
        ' NULL and fails the =1 test, so it is left out. HCD codes 901 through 914 are always
        ' excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLStr += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above, plus one insurer code reduced by Val. If that code is one of
            ' 901 to 914, the exclusion leaves nothing to export.
            SQLStr += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Sorts by prefecture and then insurer only. When the year range spans several years, the
        ' order of one insurer's yearly rows is not fixed by the query.
        SQLStr += " ORDER BY TCD ASC , HCD ASC "

        WW_RetVal = False
        ' Declared outside the Try so the Finally block can dispose it even if the Try block fails
        ' part way.
        Dim outf As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. The output file is written in that encoding.
            Dim enc = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset here because the Finally block uses it both to decide whether to
            ' delete the file and to add to JISCNT. A count left over from an earlier call would
            ' corrupt both.
            OUTCNT = 0
            ' Append is False, so an existing file at gPATH is overwritten rather than extended.
            outf = New System.IO.StreamWriter(gPATH, False, enc)

            ' The reader returned here is read forward once. Every column used for a row must be
            ' read before the next Read call.
            MyReader = dbj.ExecuteSql2(SQLStr)
            ' If there are no rows, nothing is written, OUTCNT stays 0, and the empty file created
            ' above is removed in the Finally block.
            If MyReader.HasRows() Then
                While MyReader.Read

                    Dim wDate As Date

                    ' NENDO must be text that parses as a date; otherwise the row throws and the
                    ' whole export fails. Only its two-digit year is used, so a value such as
                    ' 2019/04/01 gives "19".
                    wDate = CDate(MyReader("tb1_NENDO"))
                    wDate = Date.Parse(MyReader("tb1_NENDO"))
                    Dim 和暦年度 As String = wDate.ToString("yy")
                    ' Pads the prefecture code to two digits: 1 becomes "01", 13 stays "13".
                    Dim 都道府県番号 As String = Val(MyReader("tb1_TCD")).ToString("00")
                    ' Prefers the OLDHCD value from 保険者マスタ for the three-digit insurer field. The
                    ' key values are inserted into the condition unquoted, just as they come from
                    ' the row.
                    Dim 保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))
                    ' A stored OLDHCD of "0" is treated like a missing one. Either way the row's
                    ' own HCD is used, so an HCD of 57 is written as "057", and an OLDHCD of 12 as
                    ' "012".
                    If 保険者番号 = "0" Then
                        保険者番号 = ""
                    End If
                    保険者番号 = If(保険者番号 = "", MyReader("tb1_HCD"), 保険者番号)
                    保険者番号 = Val(保険者番号).ToString("000")

                    ' Today's date is read again for each row, so every record line of one row
                    ' carries the same yyMMdd value.
                    wDate = Date.Today
                    Dim 処理日付 As String = wDate.ToString("yyMMdd")
                    ' The DIV lookup is written as a single digit field. It stays one character
                    ' only while the value is 0 to 9, and the header layout depends on that width.
                    Dim 月 As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))).ToString("0")

                    ' Looks up the 基礎率 rate for the row's year with 区分コード 09 and scales it by 10^8
                    ' into a string. For example, 0.035 becomes 3500000, later written as
                    ' "0000003500000".
                    Dim 率 As String = Refer2("基礎率", "率", "年度='" & MyReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 + 0

                    ' Record 01 recomputes its header fields, except the date, here instead of
                    ' using the variables above. They must come out identical to those written for
                    ' records 02 and 03 so that the three lines of one row share the same key.
                    wstr = ""
                    ' Parses NENDO again to get the same "yy" value as 和暦年度.
                    wstr = wstr & Date.Parse(MyReader("tb1_NENDO")).ToString("yy")
                    wstr = wstr & Val(MyReader("tb1_TCD")).ToString("00")
                    wstr = wstr & Val(保険者番号).ToString("000")
                    wstr = wstr & "01"
                    wstr = wstr & 処理日付 'サクセイ
                    ' Repeats the DIV lookup that produced 月, so record 01 gets the same digit
                    ' that records 02 and 03 write from 月.
                    wstr = wstr & Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))).ToString("0")
                    ' The key fields take 2+2+3+2+6+1 = 16 characters. These 84 spaces make the
                    ' header of every record exactly 100 characters.
                    wstr = wstr & New String(" "c, 84)

                    ' Each amount field is 13 characters: "0" for zero or positive values, "-" for
                    ' negative ones, then the absolute value as twelve digits. So -1234 becomes
                    ' "-000000001234" and 5 becomes "0000000000005". The format pads but does not
                    ' truncate, so a magnitude of 10^12 or more would widen the field and shift
                    ' everything after it.
                    wstr = wstr & If(率 >= 0, "0", "-") & Math.Abs(Decimal.Parse(率)).ToString("000000000000")

                    ' Amounts are parsed from the column values with Decimal.Parse. The sign test
                    ' compares the raw column value with 0 before parsing.
                    wstr = wstr & If(MyReader("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0011"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0012"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0013"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0015"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0016"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0017"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0018"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0019"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0021"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0022"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0023"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0025"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0026"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0027"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0028"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0029"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0031"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0032"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0033"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0035"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0036"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0037"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0038"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0039"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0041"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0042"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0043"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0045"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0046"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0047"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0048"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0049"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0051"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0052"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0053"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0055"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0056"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0057"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0058"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0059"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0061"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0062"))).ToString("000000000000")
                    ' Record 01 holds the rate plus 42 amounts, 43 fields of 13 characters, so 100
                    ' + 559 = 659. The 365 spaces pad the line to 1024 characters.
                    wstr = wstr & New String(" "c, 365)
                    ' vbNewLine is CR LF, so each record occupies 1024 characters plus a
                    ' two-character line break.
                    wstr += vbNewLine

                    ' Records 02 and 03 reuse the key values computed before record 01, in the
                    ' same order: year, prefecture, insurer, record type, date, DIV digit.
                    wstr = wstr & 和暦年度
                    wstr = wstr & 都道府県番号
                    wstr = wstr & 保険者番号
                    wstr = wstr & "02"
                    wstr = wstr & 処理日付
                    wstr = wstr & 月
                    wstr = wstr & New String(" "c, 84)

                    ' Record 02 holds 37 amounts, J0071 through J0122, skipping the column numbers
                    ' not selected above.
                    wstr = wstr & If(MyReader("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0071"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0072"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0073"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0075"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0076"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0078"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0079"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0081"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0082"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0083"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0085"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0086"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0088"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0089"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0091"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0092"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0093"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0095"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0096"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0098"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0099"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0101"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0102"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0103"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0105"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0106"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0108"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0109"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0111"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0112"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0113"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0115"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0116"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0118"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0119"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0121"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0122"))).ToString("000000000000")
                    ' 100 + 37 × 13 = 581, so 443 spaces bring record 02 to the same 1024
                    ' characters.
                    wstr = wstr & New String(" "c, 443)
                    wstr += vbNewLine

                    wstr = wstr & 和暦年度
                    wstr = wstr & 都道府県番号
                    wstr = wstr & 保険者番号
                    wstr = wstr & "03"
                    wstr = wstr & 処理日付
                    wstr = wstr & 月
                    wstr = wstr & New String(" "c, 84)

                    ' Record 03 holds 39 fields, J0131 through J0193. The last of these is scaled
                    ' differently.
                    wstr = wstr & If(MyReader("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0131"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0132"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0133"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0135"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0136"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0137"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0138"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0139"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0141"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0142"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0143"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0145"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0146"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0147"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0148"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0149"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0151"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0152"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0161"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0162"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0163"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0165"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0166"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0167"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0168"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0169"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0171"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0172"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0173"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0175"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0176"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0177"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0178"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0179"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0181"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0182"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0191"))).ToString("000000000000")
                    wstr = wstr & If(MyReader("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0192"))).ToString("000000000000")
                    ' J0193 is multiplied by 10^8 before formatting, like the rate in record 01,
                    ' so 0.5 is written as "0000050000000". The sign test uses the unscaled value,
                    ' which has the same sign.
                    wstr = wstr & If(MyReader("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(MyReader("tb1_J0193") * 100000000)).ToString("000000000000")
                    ' 100 + 39 × 13 = 607, so 417 spaces bring record 03 to 1024 characters.
                    wstr = wstr & New String(" "c, 417)
                    wstr += vbNewLine

                    ' All three lines of one source row are written in a single call, so a row is
                    ' never split by the loop.
                    outf.Write(wstr)
                    ' Counts source rows, not lines: the file holds three lines per unit of
                    ' OUTCNT.
                    OUTCNT += 1

                End While
            End If
            ' Closing flushes the buffered text before the Finally block checks whether the file
            ' exists.
            outf.Close()

            Exit Try

        Catch ex As Exception
            ' Wraps the error with the method name and keeps the original as the inner exception.
            ' The Finally block still runs after this. If rows were already written, the partial
            ' file is kept and those rows are added to JISCNT.
            Throw New Exception("DJOY07026 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. It releases the file handle before the possible
            ' delete below.
            If outf IsNot Nothing Then outf.Dispose()

            '出力件数=0なら、ファイルを削除
            If OUTCNT = 0 And (System.IO.File.Exists(gPATH) = True) Then
                ' Removes the empty file so that a selection with no rows leaves no output behind.
                ' If the file was never created, Exists is False and nothing is deleted.
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is a running total kept outside this method. Each call adds the number of
                ' source rows it wrote, not the number of lines.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed only if the query actually ran. It is disposed after the
            ' output file has been dealt with.
            If Not MyReader Is Nothing Then
                MyReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so zero written rows still returns True.
        WW_RetVal = True
        Return WW_RetVal
    End Function

End Class
