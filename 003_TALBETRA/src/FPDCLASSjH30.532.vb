' Exports the JISY08K7 rows chosen by a year range, a prefecture, a category and optionally one
' insurer as a fixed-width text file. One function builds the SQL text and runs it through
' dbj.ExecuteSql2. For each returned row it looks up an older insurer code and the DIV value in
' 保険者マスタ, and a rate in 基礎率, through Refer and Refer2. It then writes three lines of exactly 1024
' characters each. The function shares two class-level counters: OUTCNT, which it resets at the
' start of every call, and JISCNT, which it only adds to. The output file is opened before the
' query runs, so the cleanup in Finally handles a failed query and an empty result the same way.
Option Explicit On
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one three-line fixed-width record per insurer and year of JISY08K7 to gPATH in
    ''' Shift-JIS. The year bounds are inclusive. The prefecture always filters the rows, and an
    ''' empty insurer number means all insurers. Returns True, and errors are rethrown with the
    ''' function name. The file is removed when no record was written.
    ''' </summary>
    Function DJOY070221(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gPATH As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The query is built as one string. Its clauses are appended in a fixed order: the select
        ' list, the from clause, one of the two where clauses, then order by. Text inputs go in
        ' between single quotes with quotes doubled, and numeric inputs go in through Val.
        Dim SQL As String
        ' Declared outside the Try so the Finally block can reach it on both the normal and the
        ' failing path.
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds all three lines of one record at a time. It is cleared at the start of each row
        ' and handed to the writer once the third line is complete.
        Dim strOUT As String = ""

        SQL = ""

        ' Columns are read back by their tb1_ alias. The select order does not matter, but every
        ' alias used in the loop must be present here.
        SQL += "select "
        ' NENDO is read back in three ways in the loop: converted to Date, parsed by Date.Parse
        ' from its text form, and pasted as text into the 基礎率 filter. Its stored value has to work
        ' in all three.
        SQL += " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD are pasted unquoted into the 保険者マスタ filters built in the loop. The output
        ' line instead takes them through Val and a fixed digit format.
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
        ' Every condition below is written against the tb1 alias, and both subqueries correlate on
        ' tb1.TCD and tb1.HCD. Adding a condition only to one branch of the If makes the
        ' all-insurer and single-insurer outputs differ.
        SQL += " from JISY08K7 as tb1 "

        ' An empty insurer number selects every insurer in the prefecture; otherwise only that
        ' insurer is selected. Nothing also takes this branch, because VB compares Nothing equal
        ' to "".
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' The year bounds are quoted with single quotes doubled, and BETWEEN includes both
            ' ends. Val reduces the prefecture code to a number, so only its leading digits count
            ' and a non-numeric value becomes 0. The filter leaves out insurers missing from
            ' 保険者マスタ and those without a 報告マスタ row whose J_FPD is 1, since a missing row makes the
            ' comparison fail. It also leaves out HCDs 901 to 914 and every category other than
            ' gKBN.
            SQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else

            ' This is the same filter with the insurer added. Its number goes through Val and is
            ' sent as a plain number, so "045" is written as 45.
            SQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' Records are sorted by prefecture and insurer only; the order of years within one insurer
        ' is left to the database.
        SQL += " ORDER BY TCD ASC , HCD ASC "

        ' Failures reach the caller as exceptions from the Catch below; a normal return always
        ' sets True at the end.
        DJOY070221 = False
        ' Declared outside the Try so the Finally block can dispose it even when the exception
        ' came from the constructor or from a write.
        Dim objPrintWriter As IO.StreamWriter = Nothing
        ' When an exception occurs, the Catch builds and throws its new exception first, and this
        ' block's Finally runs before the caller sees it. Cleanup of the file, the JISCNT update
        ' and the reader disposal therefore all happen on the error path too.
        Try
            ' Code page 932 is Shift-JIS. Every field written is ASCII digits, signs or spaces, so
            ' character counts equal byte counts and the fixed widths hold in the file.
            Dim objEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'Shift-JIS
            ' OUTCNT counts records written by this call only; the Finally block uses it to decide
            ' whether to delete the file.
            OUTCNT = 0
            '出力ファイルオープン
            objPrintWriter = New IO.StreamWriter(gPATH, False, objEncoding)

            '照会データ
            dataReader = dbj.ExecuteSql2(SQL)
            ' With no rows nothing is written and OUTCNT stays 0, so Finally deletes the empty
            ' file.
            If dataReader.HasRows = True Then

                ' Read moves to the next row and returns False after the last one, so the body
                ' runs once per selected row, in TCD then HCD order.
                Do Until dataReader.Read = False

                    Dim wk_年度 As Date = dataReader("tb1_NENDO")
                    Dim NENDO As String
                    Dim TCD As String
                    Dim strRESULT As String
                    Dim HCD As String
                    Dim HCD3 As String
                    ' DAY is taken from Date.Today for each row. A run that crosses midnight can
                    ' therefore stamp records in one file with two different dates.
                    Dim DAY As String
                    Dim DIV As String
                    Dim KISORITSU As String

                    ' The year column must parse as a date. Only its two-digit year is kept, so a
                    ' four-digit year ending in 18 gives "18".
                    NENDO = Date.Parse(CStr(dataReader("tb1_NENDO"))).ToString("yy")

                    ' The code is two digits with a leading zero, so 7 becomes "07". A code of 100
                    ' or more would print three digits and widen the line.
                    TCD = Val(dataReader("tb1_TCD")).ToString("00")

                    ' An OLDHCD value of "0" is treated as absent, so the insurer's current HCD is
                    ' used instead.
                    strRESULT = Refer("保険者マスタ", "OLDHCD", "HCD=" & dataReader("tb1_HCD") & " and TCD=" & dataReader("tb1_TCD"))
                    If strRESULT = "0" Then strRESULT = ""

                    ' When an old insurer code exists it replaces the current code in the output.
                    ' The query and the DIV lookup still use the current code.
                    HCD = CStr(If(strRESULT = "", dataReader("tb1_HCD"), strRESULT))
                    ' The code is three digits with leading zeros, so 45 becomes "045".
                    HCD3 = Val(HCD).ToString("000")

                    ' This is the run date, not a date from the data, written as year, month and
                    ' day in two digits each.
                    DAY = Date.Today.ToString("yyMMdd")

                    ' Val turns non-numeric text into 0. Format "0" gives at least one digit, so a
                    ' value of 10 or more widens the header.
                    DIV = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dataReader("tb1_HCD") & " and TCD=" & dataReader("tb1_TCD"))).ToString("0")

                    KISORITSU = Refer2("基礎率", "率", "年度='" & dataReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000 + 0

#Region "１行目"
                    ' Without this reset, each write would repeat every earlier record, because
                    ' strOUT would still hold the previous row's three lines.
                    strOUT = ""
                    ' These three calls build the same 7-character prefix as NENDO, TCD and HCD3:
                    ' a two-digit year, a two-digit prefecture code and a three-digit insurer
                    ' code. For example, "18", "07" and "045" give "1807045".
                    strOUT += Date.Parse(CStr(dataReader("tb1_NENDO"))).ToString("yy")
                    strOUT += Val(dataReader("tb1_TCD")).ToString("00")
                    strOUT += Val(HCD).ToString("000")
                    ' "01" to "03" number the three lines of one record; the rest of the
                    ' 16-character key repeats on each line.
                    strOUT += "01"
                    ' The key is 16 characters: 7 for year, prefecture and insurer, 2 for the line
                    ' number, 6 for DAY and 1 for DIV. A DIV of 10 or more makes it 17 and shifts
                    ' every later field on the line.
                    strOUT += DAY
                    strOUT += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dataReader("tb1_HCD") & " and TCD=" & dataReader("tb1_TCD"))).ToString("0")
                    ' The 84 spaces pad the 16-character key to 100 characters, so on all three
                    ' lines the first amount field starts at character 101.
                    strOUT += Space(84)

                    ' Every amount field is 13 characters: a sign character, "0" for zero or
                    ' positive and "-" for negative, then the absolute value in 12 zero-padded
                    ' digits. For example -1234 becomes "-000000001234" and 56 becomes
                    ' "0000000000056". The format drops fractions by rounding, and a magnitude of
                    ' 10^12 or more prints extra digits and shifts every later field.
                    strOUT += If(KISORITSU >= 0, "0" & System.Math.Abs(Decimal.Parse(KISORITSU)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(KISORITSU)).ToString("000000000000"))

                    ' A NULL column cannot be compared with 0 and raises an exception, so the rest
                    ' of the file is not written and the error reaches the caller.
                    strOUT += If(dataReader("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0011"))).ToString("000000000000"))
                    ' Each field line reads its column by alias up to three times: once for the
                    ' sign test and once or twice in the chosen branch. A renamed alias therefore
                    ' fails only when this line runs, not when the query is built.
                    strOUT += If(dataReader("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0012"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0013"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0015"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0016"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0017"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0017"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0018"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0019"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0021") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0021"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0021"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0022") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0022"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0022"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0023") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0023"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0023"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0025") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0025"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0025"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0026") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0026"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0026"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0027") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0027"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0027"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0028") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0028"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0028"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0029") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0029"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0029"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0031") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0031"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0031"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0032") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0032"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0032"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0033") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0033"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0033"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0035") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0035"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0035"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0036") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0036"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0036"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0037") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0037"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0037"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0038") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0038"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0038"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0039") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0039"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0039"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0041") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0041"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0041"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0042") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0042"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0042"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0043") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0043"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0043"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0045") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0045"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0045"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0046") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0046"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0046"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0047") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0047"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0047"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0048") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0048"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0048"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0049") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0049"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0049"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0051") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0051"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0051"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0052") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0052"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0052"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0053") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0053"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0053"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0055") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0055"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0055"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0056") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0056"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0056"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0057") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0057"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0057"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0058") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0058"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0058"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0059") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0059"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0059"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0061") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0061"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0061"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0062") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0062"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0062"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0063") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0063"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0063"))).ToString("000000000000"))
                    strOUT += Space(352)
                    ' vbNewLine is a carriage return and line feed, so each line takes 1026 bytes
                    ' in the file and one record takes 3078.
                    strOUT += vbNewLine
#End Region

#Region "２行目"
                    strOUT += NENDO
                    strOUT += TCD
                    strOUT += HCD3
                    strOUT += "02"
                    strOUT += DAY
                    strOUT += DIV
                    strOUT += Space(84)

                    strOUT += If(dataReader("tb1_J0071") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0071"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0071"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0072") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0072"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0072"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0073") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0073"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0073"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0075") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0075"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0075"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0076") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0076"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0076"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0078") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0078"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0078"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0079") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0079"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0079"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0081") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0081"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0081"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0082") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0082"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0082"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0083") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0083"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0083"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0085") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0085"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0085"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0086") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0086"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0086"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0088") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0088"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0088"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0089") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0089"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0089"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0091") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0091"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0091"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0092") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0092"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0092"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0093") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0093"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0093"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0095") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0095"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0095"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0096") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0096"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0096"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0098") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0098"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0098"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0099") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0099"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0099"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0101") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0101"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0101"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0102") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0102"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0102"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0103") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0103"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0103"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0105") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0105"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0105"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0106") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0106"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0106"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0108") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0108"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0108"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0109") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0109"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0109"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0111") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0111"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0111"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0112") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0112"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0112"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0113") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0113"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0113"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0115") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0115"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0115"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0116") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0116"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0116"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0118") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0118"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0118"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0119") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0119"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0119"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0121") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0121"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0121"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0122") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0122"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0122"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0123") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0123"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0123"))).ToString("000000000000"))
                    strOUT += Space(430)
                    strOUT += vbNewLine
#End Region

#Region "３行目"
                    strOUT += NENDO
                    strOUT += TCD
                    strOUT += HCD3
                    strOUT += "03"
                    strOUT += DAY
                    strOUT += DIV
                    strOUT += Space(84)

                    ' The fields run from J0131 to J0152, then J0161 to J0182, then J0191 to
                    ' J0193, with no gap characters between the groups. Only the last field is
                    ' scaled before it is printed.
                    strOUT += If(dataReader("tb1_J0131") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0131"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0131"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0132") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0132"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0132"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0133") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0133"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0133"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0135") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0135"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0135"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0136") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0136"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0136"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0137") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0137"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0137"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0138") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0138"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0138"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0139") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0139"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0139"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0141") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0141"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0141"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0142") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0142"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0142"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0143") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0143"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0143"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0145") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0145"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0145"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0146") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0146"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0146"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0147") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0147"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0147"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0148") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0148"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0148"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0149") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0149"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0149"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0151") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0151"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0151"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0152") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0152"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0152"))).ToString("000000000000"))

                    strOUT += If(dataReader("tb1_J0161") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0161"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0161"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0162") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0162"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0162"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0163") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0163"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0163"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0165") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0165"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0165"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0166") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0166"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0166"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0167") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0167"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0167"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0168") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0168"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0168"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0169") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0169"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0169"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0171") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0171"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0171"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0172") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0172"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0172"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0173") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0173"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0173"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0175") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0175"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0175"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0176") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0176"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0176"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0177") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0177"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0177"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0178") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0178"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0178"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0179") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0179"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0179"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0181") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0181"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0181"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0182") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0182"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0182"))).ToString("000000000000"))

                    ' The last three fields start at character 101 + 36 × 13 = 569, and J0193 ends
                    ' at character 100 + 39 × 13 = 607.
                    strOUT += If(dataReader("tb1_J0191") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0191"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0191"))).ToString("000000000000"))
                    strOUT += If(dataReader("tb1_J0192") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0192"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0192"))).ToString("000000000000"))

                    ' J0193 is scaled by 10^8 like the base rate, so 0.5 is written as 50000000.
                    strOUT += If(dataReader("tb1_J0193") >= 0, "0" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(dataReader("tb1_J0193") * 100000000)).ToString("000000000000"))
                    strOUT += Space(417)
                    strOUT += vbNewLine
#End Region

                    ' One database row yields one three-line record. OUTCNT counts records, so the
                    ' file holds three times OUTCNT lines.
                    objPrintWriter.Write(strOUT)
                    OUTCNT += 1

                Loop
            End If
            '出力ファイルクローズ
            objPrintWriter.Close()

        Catch objException As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("DJOY070221" & " " & objException.Message, objException)

        Finally
            ' Dispose also closes the file when an exception skipped the Close call above, which
            ' File.Delete below needs. After a normal Close it has nothing left to release.
            If objPrintWriter IsNot Nothing Then objPrintWriter.Dispose()

            ' A call that wrote no record removes its output file, so an empty selection leaves no
            ' file behind. Otherwise the record count is added to JISCNT, which this function
            ' never resets, so it accumulates across calls.
            If OUTCNT = 0 And File.Exists(gPATH) = True Then
                ' Because this also runs on the error path, a call that fails before writing its
                ' first record leaves no file behind. That includes a file created before the
                ' query ran.
                Call File.Delete(gPATH)
            Else
                ' When an error occurs after some records were written, the partial file stays,
                ' and its record count is still added here before the exception reaches the
                ' caller.
                JISCNT += OUTCNT
            End If

            ' dataReader is still Nothing when opening the file failed before the query ran.
            If dataReader Is Nothing Then

            Else
                ' Disposing the reader releases its result set whether the loop ran to the end or
                ' stopped on an exception.
                dataReader.Dispose()

            End If

        End Try

        '終了
        DJOY070221 = True
    End Function

End Class
