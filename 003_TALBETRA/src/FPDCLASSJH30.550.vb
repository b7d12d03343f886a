' Exports yearly per-insurer counts from JISY0922 for one prefecture into a fixed-width Shift_JIS
' text file, writing three CRLF-terminated records (table ids 01, 02 and 03) for every selected
' row. DJOY07023 builds the query from the year range, the prefecture and an optional insurer, and
' opens the output file. For each row it looks up the insurer's old code and division and a yearly
' rate through Refer and Refer2, then formats and writes the records. Two counters kept outside
' this method are shared with the rest of the class: OUTCNT is reset here and counts the rows this
' call writes, and JISCNT accumulates those counts across calls. When no row is written the output
' file is deleted, and the method either returns True or throws.
Option Explicit On
Imports System.IO
Imports System.Data.Odbc
Imports System.Text
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 go into a quoted BETWEEN on tb1.NENDO, so the database compares them with
    ''' NENDO in its own way. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must parse as a whole number. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' selects every insurer of the prefecture instead of one. gPATH is overwritten, not appended
    ''' to.
    ''' </summary>
    Public Function DJOY07023(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader that needs disposing.
        Dim SQLRD As OdbcDataReader = Nothing
        ' The statement is assembled by concatenation. The only caller values that reach it are
        ' the year bounds, with their quotes doubled, and the two codes rebuilt by
        ' DJOY07023NumericLiteral.
        Dim SQL As String = ""
        ' Holds all three records of one row, CRLFs included, so the row can be written in a
        ' single call.
        Dim strLine As String = ""

        ' Every column is aliased with a tb1_ prefix, and the loop reads values only by those
        ' aliases. A renamed alias must also be renamed in the matching SQLRD(...) lookup, or that
        ' lookup throws at run time and the export stops.
        SQL = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.NENDO  as tb1_NENDO "
        ' Columns J0011 through J0062 feed record 01 in the same order they are written there. The
        ' numbering has gaps, and each J alias read in the loop appears in this list.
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
        ' Columns J0071 through J0122 feed record 02, again in write order.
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
        ' Columns J0131 through J0193 feed record 03, ending with the last value field of that
        ' record.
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
        ' Only JISY0922 is selected from, and the insurer and report tables appear solely in the
        ' WHERE filters below. No join can multiply rows, so each JISY0922 row that passes the
        ' filters yields exactly one group of three records.
        SQL += " from JISY0922 as tb1 "
        ' An empty insurer code selects all insurers of the prefecture. Any other value adds an
        ' HCD equality and must be numeric, because DJOY07023NumericLiteral throws otherwise.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds become quoted literals with each single quote doubled, so a quote in the
            ' input stays inside the literal. The prefecture passes through
            ' DJOY07023NumericLiteral, which runs before the Try block, so bad input throws with
            ' OUTCNT, JISCNT and the output file untouched. EXISTS keeps only rows with an insurer
            ' master entry, and HCD values 901 to 914 are excluded by string comparison.
            SQL = SQL & " where " _
                      & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                      & "   and   tb1.TCD=" & DJOY07023NumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                      & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                      & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                      & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                      & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the branch above, plus tb1.HCD equal to the parsed insurer code; for
            ' example "012" becomes the literal 12. The scalar subquery keeps only rows whose
            ' report master J_FPD is 1, and a missing report row yields NULL, which drops the row.
            ' If the requested code is 901 to 914, the exclusion list still removes it, no row is
            ' written and the file is deleted.
            SQL = SQL & " where " _
                      & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                      & "   and   tb1.TCD=" & DJOY07023NumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                      & "   and   tb1.HCD=" & DJOY07023NumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                      & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                      & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                      & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                      & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                      & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Rows arrive sorted by prefecture and then insurer, which fixes the order of record
        ' groups in the file. When the year range spans several years, rows of one insurer for
        ' different years have no defined order among themselves.
        SQL = SQL & " ORDER BY TCD ASC , HCD ASC "

        ' Nothing sets False again and every exception is rethrown, so callers get True on success
        ' or an exception, never False.
        DJOY07023 = False
        ' Declared outside the Try so the Finally block can dispose it even when the constructor
        ' or a later step throws.
        Dim wf As System.IO.StreamWriter = Nothing

        ' Everything that touches the file or the reader runs inside this Try, so the cleanup
        ' below covers all of it. Failures while building the SQL above happen earlier and skip
        ' that cleanup.
        Try
            ' Code page 932 is Shift_JIS. Every character written here is an ASCII digit, a minus
            ' sign or a space, so each takes one byte and a 1024-character record is also 1024
            ' bytes before its CRLF.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Reset before anything can fail, so the Finally block judges only this call. If
            ' opening the file or running the query throws, OUTCNT is still 0.
            OUTCNT = 0
            ' Append False truncates an existing file at gPATH. An earlier export at the same path
            ' is therefore lost even when this run finds no rows and then deletes the file.
            wf = New System.IO.StreamWriter(gPATH, False, enc)
            ' Rows are read forward-only, in the ORDER BY sequence.
            SQLRD = dbj.ExecuteSql2(SQL)
            ' With no rows the writer is closed empty, and the Finally block deletes the file
            ' because OUTCNT stays 0.
            If SQLRD.HasRows Then
                ' Each pass handles one database row, which becomes three output lines.
                Do While SQLRD.Read = True

                    Dim J_NENDO As Date = CDate(SQLRD("tb1_NENDO"))
                    ' Two-digit year of NENDO; for example, a NENDO of 2019-04-01 gives "19". It
                    ' opens records 02 and 03, while record 01 recomputes the same value inline,
                    ' so both places must change together. If NENDO cannot be parsed as a date,
                    ' Date.Parse throws and the export stops, and any rows already written stay in
                    ' the file.
                    Dim NENDO As String = Date.Parse(SQLRD("tb1_NENDO")).ToString("yy")         '年度
                    ' Val followed by "00" pads to two digits; for example, 1 becomes "01". A
                    ' three-digit value would widen the header by one character.
                    Dim TCD As String = Val(SQLRD("tb1_TCD")).ToString("00")                    '都道府県番号
                    ' The condition is on HCD and TCD.
                    Dim ｌd_hcd As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & SQLRD("tb1_HCD") & " and TCD=" & SQLRD("tb1_TCD")) 'OLDHCD
                    ' A stored old code of "0" counts as no old code, so the current HCD is used
                    ' below.
                    If ｌd_hcd = "0" Then
                        ｌd_hcd = ""
                    End If
                    ' An old insurer code, when present, replaces the current one in the output
                    ' only. The query filter and the Refer and Refer2 conditions still use the
                    ' current tb1_HCD.
                    Dim HCD As String = If(ｌd_hcd = "", SQLRD("tb1_HCD"), ｌd_hcd)          '保険者コード
                    ' Pads to three digits, so 5 becomes "005". Val reads only leading digits, so
                    ' "12A" would give "012".
                    Dim HCD2 As String = Val(HCD).ToString("000")                           'H_INF DATA
                    ' Records 1, 2 and 3 all take T_DATE, so a run across midnight still stamps
                    ' the three records of one row with the same date.
                    Dim T_DATE As String = Date.Today.ToString("yyMMdd")                    '帳票作成日()
                    ' Division number from the insurer master, one character for values 0 to 9;
                    ' for example, 3 gives "3". A two-digit division adds a character and shifts
                    ' every later field of the record.
                    Dim DIV As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SQLRD("tb1_HCD") & " and TCD=" & SQLRD("tb1_TCD"))).ToString("0")        '支部番号
                    ' Rate for this row's year with 区分コード 09, scaled by 100000000 and kept as
                    ' text. For example, a rate of 0.25 becomes 25000000, which record 01 writes
                    ' as its first value field, "0000025000000".
                    Dim Ritsu As String = Refer2("基礎率", "率", "年度='" & SQLRD("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 - 0 '率

                    ' Cleared for each row so each Write carries only this row's records. Every
                    ' value field below is 13 characters: "0" or "-" for the sign, then the
                    ' absolute value zero-padded to 12 digits. For example, 1234 gives
                    ' "0000000001234" and -5 gives "-000000000005". A value that needs more than
                    ' 12 digits is written in full and pushes every later field to the right.
                    strLine = ""

                    '****** 退職者所属細分表  ******
                    'データ識別番号
                    strLine = strLine & Date.Parse(SQLRD("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    strLine = strLine & Val(SQLRD("tb1_TCD")).ToString("00")
                    '保険者コード
                    strLine = strLine & Val(HCD).ToString("000")
                    '表識別
                    strLine = strLine & "01"
                    '帳票作成日()
                    strLine = strLine & T_DATE
                    '基礎率適用開始年月日（西暦）
                    strLine = strLine & Val(Refer2("保険者マスタ", "DIV", "HCD=" & SQLRD("tb1_HCD") & " and TCD=" & SQLRD("tb1_TCD"))).ToString("0")
                    'ブランク
                    strLine = strLine & New String(" ", 84)
                    '合計_一般被保険者_現年課年度末被保険者
                    strLine = strLine & If(Ritsu >= 0, "0" & Math.Abs(Decimal.Parse(Ritsu)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Ritsu)).ToString("000000000000"))
                    '被扶養者以外_現年課年度末被保険者
                    strLine = strLine & If(SQLRD("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0011"))).ToString("000000000000"))
                    '被扶養者_現年課年度末被保険者
                    strLine = strLine & If(SQLRD("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0012"))).ToString("000000000000"))
                    '現年課年度末被保険者_計
                    strLine = strLine & If(SQLRD("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0013"))).ToString("000000000000"))
                    '合計_一般被保険者_年度末一般被保険者
                    strLine = strLine & If(SQLRD("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0015"))).ToString("000000000000"))
                    '被扶養者以外_年度末一般被保険者_年令未満者
                    strLine = strLine & If(SQLRD("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0016"))).ToString("000000000000"))
                    '被扶養者以外_年度末一般被保険者_年齢_20歳未満
                    strLine = strLine & If(SQLRD("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0017"))).ToString("000000000000"))
                    '被扶養者以外_年度末一般被保険者_年齢_20歳代
                    strLine = strLine & If(SQLRD("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0018"))).ToString("000000000000"))
                    '被扶養者以外_年度末一般被保険者_年齢_30歳代
                    strLine = strLine & If(SQLRD("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0019"))).ToString("000000000000"))
                    '被扶養者_年度末一般被保険者_年令未満者
                    strLine = strLine & If(SQLRD("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0021"))).ToString("000000000000"))
                    '被扶養者_年度末一般被保険者_年齢_20歳未満
                    strLine = strLine & If(SQLRD("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0022"))).ToString("000000000000"))
                    '被扶養者_年度末一般被保険者_年齢_20歳代
                    strLine = strLine & If(SQLRD("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0023"))).ToString("000000000000"))
                    '年度末一般被保険者_計_年令未満者
                    strLine = strLine & If(SQLRD("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0025"))).ToString("000000000000"))
                    '年度末一般被保険者_計_年齢_20歳未満
                    strLine = strLine & If(SQLRD("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0026"))).ToString("000000000000"))
                    '年度末一般被保険者_計_年齢_20歳代
                    strLine = strLine & If(SQLRD("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0027"))).ToString("000000000000"))
                    '被扶養者以外 年度末退職者_年令未満者
                    strLine = strLine & If(SQLRD("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0028"))).ToString("000000000000"))
                    '被扶養者以外 年度末退職者_年齢_60歳-64歳
                    strLine = strLine & If(SQLRD("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0029"))).ToString("000000000000"))
                    '被扶養者_年度末退職者_年令未満者
                    strLine = strLine & If(SQLRD("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0031"))).ToString("000000000000"))
                    '被扶養者_年度末退職者_年齢_60歳-64歳
                    strLine = strLine & If(SQLRD("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0032"))).ToString("000000000000"))
                    '年度末退職者_計_年令未満者
                    strLine = strLine & If(SQLRD("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0033"))).ToString("000000000000"))
                    '年度末退職者_計_年齢_60歳-64
                    strLine = strLine & If(SQLRD("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0035"))).ToString("000000000000"))
                    '特_被保険者_医療保険者期間中加入者_計
                    strLine = strLine & If(SQLRD("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0036"))).ToString("000000000000"))
                    '特_被保険者_一般被保険者所属加入者_ｻｰﾋﾞｽ年度開始時加入者
                    strLine = strLine & If(SQLRD("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0037"))).ToString("000000000000"))
                    '特_被保険者_一般被保険者所属加入者_当該ｻｰﾋﾞｽ年度中加入者
                    strLine = strLine & If(SQLRD("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0038"))).ToString("000000000000"))
                    '特_被保険者_一般被保険者脱退者
                    strLine = strLine & If(SQLRD("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0039"))).ToString("000000000000"))
                    '特_被保険者_退職被保険者所属加入者_計
                    strLine = strLine & If(SQLRD("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0041"))).ToString("000000000000"))
                    '特_被保険者_退職被保険者所属加入者_ｻｰﾋﾞｽ年度開始時加入者
                    strLine = strLine & If(SQLRD("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0042"))).ToString("000000000000"))
                    '特_被保険者_退職被保険者所属加入者_当該ｻｰﾋﾞｽ年度中加入者
                    strLine = strLine & If(SQLRD("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0043"))).ToString("000000000000"))
                    '特_被保険者_退職被保険者脱退者
                    strLine = strLine & If(SQLRD("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0045"))).ToString("000000000000"))
                    '特_被保険者_任意継続被保険者所属加入者_計
                    strLine = strLine & If(SQLRD("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0046"))).ToString("000000000000"))
                    '特_被保険者_任意継続被保険者所属加入者_ｻｰﾋﾞｽ年度開始時加入者
                    strLine = strLine & If(SQLRD("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0047"))).ToString("000000000000"))
                    '特_被保険者_任意継続被保険者所属加入者_当該ｻｰﾋﾞｽ年度中加入者
                    strLine = strLine & If(SQLRD("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0048"))).ToString("000000000000"))
                    '特_被保険者_任意継続被保険者脱退者
                    strLine = strLine & If(SQLRD("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0049"))).ToString("000000000000"))
                    '特_被保険者_本人_計
                    strLine = strLine & If(SQLRD("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0051"))).ToString("000000000000"))
                    '特_被保険者_本人_一般_計
                    strLine = strLine & If(SQLRD("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0052"))).ToString("000000000000"))
                    '特_被保険者_本人_退職者
                    strLine = strLine & If(SQLRD("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0053"))).ToString("000000000000"))
                    '特_被保険者_本人_健康保険組合の場合上欄の外数
                    strLine = strLine & If(SQLRD("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0055"))).ToString("000000000000"))
                    '特_被保険者_家族
                    strLine = strLine & If(SQLRD("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0056"))).ToString("000000000000"))
                    '特_被保険者_家族_一般被保険者の被扶養者
                    strLine = strLine & If(SQLRD("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0057"))).ToString("000000000000"))
                    '特_被保険者_家族_退職被保険者
                    strLine = strLine & If(SQLRD("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0058"))).ToString("000000000000"))
                    '特_被保険者_家族_退職被保険者の被扶養者
                    strLine = strLine & If(SQLRD("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0059"))).ToString("000000000000"))
                    '再_一般被保険者_再雇用者
                    strLine = strLine & If(SQLRD("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0061"))).ToString("000000000000"))
                    '再_一般被保険者_再雇用者期間中加入者
                    strLine = strLine & If(SQLRD("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0062"))).ToString("000000000000"))
                    'ブランク
                    strLine = strLine & New String(" ", 365)
                    ' Record 01 has a 100-character header (2 year, 2 prefecture, 3 insurer, 2
                    ' table id, 6 date, 1 division, 84 blanks), then 43 value fields of 13
                    ' characters (559) and 365 blanks. That totals 1024 characters before the
                    ' CRLF.
                    strLine = strLine & vbCrLf

                    '****** 退職者所属細分表  ******
                    'データ識別番号
                    strLine = strLine & NENDO
                    '都道府県番号
                    strLine = strLine & TCD
                    '保険者コード
                    strLine = strLine & HCD2
                    '表識別
                    strLine = strLine & "02"
                    '帳票作成日
                    strLine = strLine & T_DATE
                    '基礎率適用開始年月日（西暦）
                    strLine = strLine & DIV
                    'ブランク
                    strLine = strLine & New String(" ", 84)
                    '再_一般被保険者_再雇用者期間中加入者かつ資格returnした者
                    strLine = strLine & If(SQLRD("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0071"))).ToString("000000000000"))
                    '再_一般被保険者_再雇用者期間中加入者かつ資格を喪失した者
                    strLine = strLine & If(SQLRD("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0072"))).ToString("000000000000"))
                    '再_一般被保険者_本人
                    strLine = strLine & If(SQLRD("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0073"))).ToString("000000000000"))
                    '再_一般被保険者_本人_上欄の内数_再雇用者かつ資格returnした者
                    strLine = strLine & If(SQLRD("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0075"))).ToString("000000000000"))
                    '再_一般被保険者_本人_上欄の内数_再雇用者かつ資格を喪失した者
                    strLine = strLine & If(SQLRD("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0076"))).ToString("000000000000"))
                    '再_一般被保険者_家族
                    strLine = strLine & If(SQLRD("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0078"))).ToString("000000000000"))
                    '再_一般被保険者_家族_上欄の内数_再雇用者かつ資格returnした者
                    strLine = strLine & If(SQLRD("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0079"))).ToString("000000000000"))
                    '再_一般被保険者_家族_上欄の内数_再雇用者で資格を喪失した者
                    strLine = strLine & If(SQLRD("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0081"))).ToString("000000000000"))
                    '帰_第八条ノ二ーその他_一般被保険者帰属数
                    strLine = strLine & If(SQLRD("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0082"))).ToString("000000000000"))
                    '帰_第八条ノ二ーその他_被扶養者
                    strLine = strLine & If(SQLRD("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0083"))).ToString("000000000000"))
                    '帰_第八条ノ二ーその他_計
                    strLine = strLine & If(SQLRD("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0085"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_計_計
                    strLine = strLine & If(SQLRD("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0086"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_計_一般
                    strLine = strLine & If(SQLRD("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0088"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_計_特定
                    strLine = strLine & If(SQLRD("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0089"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_特定_計
                    strLine = strLine & If(SQLRD("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0091"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_特定_旧第一
                    strLine = strLine & If(SQLRD("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0092"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_特定_旧第二新第一
                    strLine = strLine & If(SQLRD("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0093"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_特定_旧第二新第二
                    strLine = strLine & If(SQLRD("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0095"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_被扶養者
                    strLine = strLine & If(SQLRD("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0096"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_年度末日雇者_計
                    strLine = strLine & If(SQLRD("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0098"))).ToString("000000000000"))
                    '日_日雇者特例被保険者_年度末日雇者_一般
                    strLine = strLine & If(SQLRD("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0099"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_特定_計
                    strLine = strLine & If(SQLRD("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0101"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_特定_旧第一
                    strLine = strLine & If(SQLRD("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0102"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_特定_旧第二新第一
                    strLine = strLine & If(SQLRD("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0103"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_特定_旧第二新第二
                    strLine = strLine & If(SQLRD("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0105"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_被扶養経
                    strLine = strLine & If(SQLRD("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0106"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_年令未満
                    strLine = strLine & If(SQLRD("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0108"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末日雇者_年齢_20歳未満
                    strLine = strLine & If(SQLRD("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0109"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_計
                    strLine = strLine & If(SQLRD("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0111"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_本人
                    strLine = strLine & If(SQLRD("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0112"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_被扶養
                    strLine = strLine & If(SQLRD("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0113"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_計(年令未満者_計)
                    strLine = strLine & If(SQLRD("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0115"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_計(年齢_20歳未満)
                    strLine = strLine & If(SQLRD("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0116"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_再雇用者_本人
                    strLine = strLine & If(SQLRD("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0118"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_総数_再雇用者_被扶養者
                    strLine = strLine & If(SQLRD("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0119"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_再雇用者_計_自己申告
                    strLine = strLine & If(SQLRD("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0121"))).ToString("000000000000"))
                    '日_日雇者特定被保険者_年度末被保険者_再雇用者_計_その他
                    strLine = strLine & If(SQLRD("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0122"))).ToString("000000000000"))
                    'ブランク
                    strLine = strLine & New String(" ", 443)

                    ' Record 02 reuses the same 100-character header with table id 02, then 37
                    ' value fields (481 characters) and 443 blanks, again 1024 characters in
                    ' total.
                    strLine = strLine & vbCrLf

                    '****** 退職者所属細分表  ******
                    'データ識別番号
                    strLine = strLine & NENDO
                    '都道府県番号
                    strLine = strLine & TCD
                    '保険者コード
                    strLine = strLine & HCD2
                    '表識別
                    strLine = strLine & "03"
                    '帳票作成日
                    strLine = strLine & T_DATE
                    '基礎率適用開始年月日（西暦）
                    strLine = strLine & DIV
                    'ブランク
                    strLine = strLine & New String(" ", 84)
                    '失_船員任意継続被保険者_船員任意継続被保険者
                    strLine = strLine & If(SQLRD("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0131"))).ToString("000000000000"))
                    '失_船員任意継続被保険者_船員任意継続被保険者_本人
                    strLine = strLine & If(SQLRD("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0132"))).ToString("000000000000"))
                    '失_船員任意継続被保険者_船員任意継続被保険者_家族
                    strLine = strLine & If(SQLRD("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0133"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_計
                    strLine = strLine & If(SQLRD("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0135"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_死亡
                    strLine = strLine & If(SQLRD("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0136"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_定年
                    strLine = strLine & If(SQLRD("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0137"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_解雇（除定年）
                    strLine = strLine & If(SQLRD("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0138"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_その他
                    strLine = strLine & If(SQLRD("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0139"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_計_本人
                    strLine = strLine & If(SQLRD("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0141"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_死亡
                    strLine = strLine & If(SQLRD("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0142"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_定年
                    strLine = strLine & If(SQLRD("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0143"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_解雇（除定年）
                    strLine = strLine & If(SQLRD("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0145"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_その他
                    strLine = strLine & If(SQLRD("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0146"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_家族_死亡
                    strLine = strLine & If(SQLRD("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0147"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_家族_離婚
                    strLine = strLine & If(SQLRD("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0148"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_家族_就職
                    strLine = strLine & If(SQLRD("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0149"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_家族_その他
                    strLine = strLine & If(SQLRD("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0151"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_２月（喪失月）分計_被保険者の内数_　日雇から５月を超えて雇用
                    strLine = strLine & If(SQLRD("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0152"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_計
                    strLine = strLine & If(SQLRD("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0161"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_死亡
                    strLine = strLine & If(SQLRD("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0162"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_定年
                    strLine = strLine & If(SQLRD("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0163"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_解雇（除定年）
                    strLine = strLine & If(SQLRD("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0165"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_その他
                    strLine = strLine & If(SQLRD("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0166"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_計_本人
                    strLine = strLine & If(SQLRD("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0167"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_死亡
                    strLine = strLine & If(SQLRD("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0168"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_定年
                    strLine = strLine & If(SQLRD("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0169"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_解雇（除定年）
                    strLine = strLine & If(SQLRD("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0171"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_その他
                    strLine = strLine & If(SQLRD("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0172"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_家族_死亡
                    strLine = strLine & If(SQLRD("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0173"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_家族_離婚
                    strLine = strLine & If(SQLRD("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0175"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_家族_就職
                    strLine = strLine & If(SQLRD("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0176"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_家族_その他
                    strLine = strLine & If(SQLRD("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0177"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_３月（喪失月）分計_被保険者の内数_　日雇から５月を超えて雇用
                    strLine = strLine & If(SQLRD("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0178"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_４月（喪失月）分計_計
                    strLine = strLine & If(SQLRD("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0179"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_４月（喪失月）分計_死亡
                    strLine = strLine & If(SQLRD("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0181"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_４月（喪失月）分計_定年
                    strLine = strLine & If(SQLRD("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0182"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_４月（喪失月）分計_解雇（除定年）
                    strLine = strLine & If(SQLRD("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0191"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_４月（喪失月）分計_その他
                    strLine = strLine & If(SQLRD("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0192"))).ToString("000000000000"))
                    '失_被保険者資格を喪失者_４月（喪失月）分計_被保険者の内数_　日雇から５月を超えて雇用
                    strLine = strLine & If(SQLRD("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLRD("tb1_J0193") * 100000000)).ToString("000000000000"))
                    'ブランク
                    strLine = strLine & New String(" ", 417)
                    ' Record 03 has the header with table id 03, then 39 value fields (507
                    ' characters) and 417 blanks, 1024 characters in total. Adding or removing a
                    ' field means changing the blank count to keep that length.
                    strLine = strLine & vbCrLf

                    ' The row is written only after all three records are built. A parse or format
                    ' failure in any field therefore leaves nothing from this row in the file.
                    wf.Write(strLine)
                    ' Counts database rows, not lines; the file holds three times this many lines.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing flushes the buffered text to disk. The Dispose in Finally covers the paths
            ' that never reach this line.
            wf.Close()

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException. The Finally block runs before the new exception reaches the caller.
            Throw New Exception("DJOY07023 " & ex.Message, ex)
        Finally
            'DB close
            If Not wf Is Nothing Then
                ' Must come before the File.Delete below, because an open handle on gPATH can make
                ' the deletion fail.
                wf.Dispose()
            End If

            ' Zero rows written means the file is removed, whether the query returned nothing or
            ' the run failed before the first Write. A run that fails after some rows keeps the
            ' partial file and still adds its count to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) = True Then
                ' Afterwards gPATH does not exist whenever this call wrote no rows, even if an
                ' earlier run had left a file there.
                File.Delete(gPATH)
            Else
                ' Keeps a running total across calls; for example, two calls writing 4 and 6 rows
                ' raise it by 10.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is released last, after the file has been closed and kept or deleted.
            If Not SQLRD Is Nothing Then
                SQLRD.Dispose()
            End If

        End Try

        ' Reached only when the Try block finishes without an exception.
        DJOY07023 = True

    End Function

    ''' <summary>
    ''' Turns a code into canonical integer text for the SQL, so only digits and an optional minus
    ''' sign reach the statement; for example, " 013 " becomes "13" and "-2" stays "-2". Non-numeric
    ''' text throws FormatException, Nothing throws ArgumentNullException, and values outside the
    ''' Long range throw OverflowException.
    ''' </summary>
    Private Shared Function DJOY07023NumericLiteral(ByVal value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
