' Builds a fixed-width file of amount records for one prefecture over a range of years. It can
' cover every reporting insurer in that prefecture or just one. DJOY0501 builds an ODBC query on
' JISY061 and runs it through dbj.ExecuteSql2. For each returned row it writes two 1024-character
' lines to gPATH in Shift_JIS, one for the J0011–J0106 columns and one for the J0111–J0205
' columns. Both lines share a header built from the year, the prefecture, the insurer number
' looked up in 保険者マスタ, and today's date. The class-level counters OUTCNT and JISCNT are shared
' state: OUTCNT counts records for this call and decides whether the file is kept. JISCNT
' accumulates the total across calls. Failures are rethrown with the method name prefixed.
Partial Public Class FPDCLASSjH30

    '-------------------------------------------------------------------------------
    '　処理名：負担金作成
    '
    '　機能　：指定された Ｆｐｄファイルを作成する
    '
    '　引数　：g開始年度,g終了年度    : Str    : 年度
    '        ：gＰＡＴＨ            : Str    : ＰＡＴＨ
    '        ：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ       : Str    : 都道府県番号
    '        ：gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ        : Str    : 保険者番号
    '-------------------------------------------------------------------------------
    Public Function DJOY0501(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it; an exception while opening the file leaves it Nothing.
        Dim DR As Odbc.OdbcDataReader = Nothing

        ' Holds the text of one output record, that is the two lines for one database row. It is
        ' rebuilt from empty on every row. The content is fixed-width, not comma-separated.
        Dim WW_CSVDATA As String = ""
        ' The SQL text is assembled in three parts in order: the column list, then one of two
        ' WHERE clauses, then ORDER BY.
        Dim WW_ODBCSTR As String = ""

        '***** ODBC"SELECT"部組み立て
        WW_ODBCSTR = "select "
        ' Every column is aliased with a tb1_ prefix, and the row loop reads values only by these
        ' aliases, so renaming a column here means changing the matching DR.Item call as well.
        WW_ODBCSTR += " tb1.NENDO as tb1_NENDO"
        WW_ODBCSTR += ",tb1.TCD as tb1_TCD"
        WW_ODBCSTR += ",tb1.HCD as tb1_HCD"
        ' The 76 J columns are listed in the order they are written out: the first 34 (J0011 to
        ' J0106) go on the first line of a record, the remaining 42 (J0111 to J0205) on the
        ' second.
        WW_ODBCSTR += ",tb1.J0011 as tb1_J0011"
        WW_ODBCSTR += ",tb1.J0012 as tb1_J0012"
        WW_ODBCSTR += ",tb1.J0013 as tb1_J0013"
        WW_ODBCSTR += ",tb1.J0016 as tb1_J0016"
        WW_ODBCSTR += ",tb1.J0021 as tb1_J0021"
        WW_ODBCSTR += ",tb1.J0022 as tb1_J0022"
        WW_ODBCSTR += ",tb1.J0023 as tb1_J0023"
        WW_ODBCSTR += ",tb1.J0026 as tb1_J0026"
        WW_ODBCSTR += ",tb1.J0032 as tb1_J0032"
        WW_ODBCSTR += ",tb1.J0042 as tb1_J0042"
        WW_ODBCSTR += ",tb1.J0051 as tb1_J0051"
        WW_ODBCSTR += ",tb1.J0052 as tb1_J0052"
        WW_ODBCSTR += ",tb1.J0053 as tb1_J0053"
        WW_ODBCSTR += ",tb1.J0056 as tb1_J0056"
        WW_ODBCSTR += ",tb1.J0061 as tb1_J0061"
        WW_ODBCSTR += ",tb1.J0062 as tb1_J0062"
        WW_ODBCSTR += ",tb1.J0063 as tb1_J0063"
        WW_ODBCSTR += ",tb1.J0066 as tb1_J0066"
        WW_ODBCSTR += ",tb1.J0071 as tb1_J0071"
        WW_ODBCSTR += ",tb1.J0072 as tb1_J0072"
        WW_ODBCSTR += ",tb1.J0073 as tb1_J0073"
        WW_ODBCSTR += ",tb1.J0076 as tb1_J0076"
        WW_ODBCSTR += ",tb1.J0081 as tb1_J0081"
        WW_ODBCSTR += ",tb1.J0082 as tb1_J0082"
        WW_ODBCSTR += ",tb1.J0083 as tb1_J0083"
        WW_ODBCSTR += ",tb1.J0086 as tb1_J0086"
        WW_ODBCSTR += ",tb1.J0091 as tb1_J0091"
        WW_ODBCSTR += ",tb1.J0092 as tb1_J0092"
        WW_ODBCSTR += ",tb1.J0093 as tb1_J0093"
        WW_ODBCSTR += ",tb1.J0096 as tb1_J0096"
        WW_ODBCSTR += ",tb1.J0101 as tb1_J0101"
        WW_ODBCSTR += ",tb1.J0102 as tb1_J0102"
        WW_ODBCSTR += ",tb1.J0103 as tb1_J0103"
        WW_ODBCSTR += ",tb1.J0106 as tb1_J0106"
        WW_ODBCSTR += ",tb1.J0111 as tb1_J0111"
        WW_ODBCSTR += ",tb1.J0112 as tb1_J0112"
        WW_ODBCSTR += ",tb1.J0113 as tb1_J0113"
        WW_ODBCSTR += ",tb1.J0114 as tb1_J0114"
        WW_ODBCSTR += ",tb1.J0115 as tb1_J0115"
        WW_ODBCSTR += ",tb1.J0121 as tb1_J0121"
        WW_ODBCSTR += ",tb1.J0122 as tb1_J0122"
        WW_ODBCSTR += ",tb1.J0123 as tb1_J0123"
        WW_ODBCSTR += ",tb1.J0124 as tb1_J0124"
        WW_ODBCSTR += ",tb1.J0125 as tb1_J0125"
        WW_ODBCSTR += ",tb1.J0132 as tb1_J0132"
        WW_ODBCSTR += ",tb1.J0142 as tb1_J0142"
        WW_ODBCSTR += ",tb1.J0151 as tb1_J0151"
        WW_ODBCSTR += ",tb1.J0152 as tb1_J0152"
        WW_ODBCSTR += ",tb1.J0153 as tb1_J0153"
        WW_ODBCSTR += ",tb1.J0154 as tb1_J0154"
        WW_ODBCSTR += ",tb1.J0155 as tb1_J0155"
        WW_ODBCSTR += ",tb1.J0161 as tb1_J0161"
        WW_ODBCSTR += ",tb1.J0162 as tb1_J0162"
        WW_ODBCSTR += ",tb1.J0163 as tb1_J0163"
        WW_ODBCSTR += ",tb1.J0164 as tb1_J0164"
        WW_ODBCSTR += ",tb1.J0165 as tb1_J0165"
        WW_ODBCSTR += ",tb1.J0171 as tb1_J0171"
        WW_ODBCSTR += ",tb1.J0172 as tb1_J0172"
        WW_ODBCSTR += ",tb1.J0173 as tb1_J0173"
        WW_ODBCSTR += ",tb1.J0174 as tb1_J0174"
        WW_ODBCSTR += ",tb1.J0175 as tb1_J0175"
        WW_ODBCSTR += ",tb1.J0181 as tb1_J0181"
        WW_ODBCSTR += ",tb1.J0182 as tb1_J0182"
        WW_ODBCSTR += ",tb1.J0183 as tb1_J0183"
        WW_ODBCSTR += ",tb1.J0184 as tb1_J0184"
        WW_ODBCSTR += ",tb1.J0185 as tb1_J0185"
        WW_ODBCSTR += ",tb1.J0191 as tb1_J0191"
        WW_ODBCSTR += ",tb1.J0192 as tb1_J0192"
        WW_ODBCSTR += ",tb1.J0193 as tb1_J0193"
        WW_ODBCSTR += ",tb1.J0194 as tb1_J0194"
        WW_ODBCSTR += ",tb1.J0195 as tb1_J0195"
        WW_ODBCSTR += ",tb1.J0201 as tb1_J0201"
        WW_ODBCSTR += ",tb1.J0202 as tb1_J0202"
        WW_ODBCSTR += ",tb1.J0203 as tb1_J0203"
        WW_ODBCSTR += ",tb1.J0204 as tb1_J0204"
        WW_ODBCSTR += ",tb1.J0205 as tb1_J0205"
        WW_ODBCSTR += " from JISY061 as tb1 "

        '***** ODBC"WHERE"部組み立て
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number given, every insurer of the prefecture qualifies. The year
            ' bounds have single quotes doubled so they stay inside their SQL literals; the
            ' prefecture number is inserted unquoted. A row must also exist in 保険者マスタ for the same
            ' HCD/TCD pair and have J_FPD equal to 1 in 報告マスタ. An absent 報告マスタ row yields NULL,
            ' which never equals 1, so that insurer is skipped. Insurer codes 901 to 914 are
            ' excluded, and DIV must be zero.
            WW_ODBCSTR += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "" _
                   & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ" _
                   &         " WHERE HCD =  tb1.HCD" _
                   &         " and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ" _
                   &      " where TCD=tb1.TCD  " _
                   &      " and   HCD=tb1.HCD)=1" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                   & "  and " _
                   & "  tb1.DIV=00"
        Else
            ' Same conditions as the branch above, plus an unquoted equality on HCD, so only the
            ' one requested insurer of the prefecture can match.
            WW_ODBCSTR += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                   & "  and " _
                   & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" _
                   & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ" _
                   &         " WHERE HCD =  tb1.HCD" _
                   &         " and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ" _
                   &      " where TCD=tb1.TCD  " _
                   &      " and   HCD=tb1.HCD)=1" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                   & "  and " _
                   & "  tb1.DIV=00 "
        End If
        '***** ODBC"OREDR BY"部組み立て
        WW_ODBCSTR += " ORDER BY TCD ASC , HCD ASC "

        ' The result stays False until the whole Try block has finished. Any failure leaves
        ' through the rethrown exception rather than through this value.
        DJOY0501 = False

        ' Declared outside the Try so the Finally block can close it whether or not the writer was
        ' ever created.
        Dim sw As System.IO.StreamWriter = Nothing

        ' Everything that touches the file or the reader is inside this Try. The Finally block
        ' then always closes the writer, disposes the reader and decides whether the file is kept.
        Try
            '***** ファイルOPEN (Shift_JIS)
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Code page 932 is Shift_JIS. Passing False for append overwrites any existing file at
            ' gPATH instead of adding to it.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            ' OUTCNT is reset before any row is read so it counts only this call's records. The
            ' Finally block relies on it both to delete an empty file and to add to JISCNT.
            OUTCNT = 0

            ' Rows come back ordered by TCD then HCD only. Several years for the same insurer may
            ' therefore appear in any order relative to each other.
            DR = dbj.ExecuteSql2(WW_ODBCSTR)
            ' When the query returns nothing the loop is skipped. OUTCNT stays 0, and the Finally
            ' block deletes the just-created file while the method still returns True.
            If DR.HasRows = True Then
                While DR.Read
                    Dim W対象年度 As Date = DR.Item("tb1_NENDO")
                    ' The insurer number written to the file comes from the OLDHCD column of
                    ' 保険者マスタ for the row's HCD/TCD pair, when one is set.
                    Dim W保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))
                    ' A lookup result of "0" is treated the same as no value, so the row's own HCD
                    ' is used instead.
                    If W保険者番号 = "0" Then
                        W保険者番号 = ""
                    End If
                    ' Chooses OLDHCD when present, otherwise tb1_HCD. For example, OLDHCD "0" with
                    ' HCD 12 outputs 12.
                    Dim W出力保険者番号 As String = If(W保険者番号 <> "", W保険者番号, DR.Item("tb1_HCD"))

                    ' Each record begins with a 100-character header. It holds the two-digit year
                    ' (2), prefecture (2), insurer (3), data version "01" (2), today's date as
                    ' yyMMdd (6), the DIV value from 保険者マスタ via Refer2 (1) and 84 filler spaces. A
                    ' DIV value of 10 or more takes two characters and shifts everything after it.
                    WW_CSVDATA = ""
                    ' Only the last two digits of the year are kept; a NENDO date in 2019 gives
                    ' "19".
                    WW_CSVDATA += Date.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    ' The prefecture is zero-padded to two digits through Val, so 1 becomes "01".
                    ' Values of 100 or more are not truncated.
                    WW_CSVDATA += Val(DR.Item("tb1_TCD")).ToString("00")
                    ' Val parses the leading numeric part and "000" pads it to three digits, so
                    ' "12" becomes "012". A string with no leading digits becomes "000".
                    WW_CSVDATA += Val(W出力保険者番号).ToString("000")
                    '***** データバージョン(01)
                    WW_CSVDATA += "01"
                    '***** 作成年月日
                    WW_CSVDATA += Date.Today.ToString("yyMMdd")
                    '***** 作成区分
                    WW_CSVDATA += Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    '***** FILLER(0)
                    WW_CSVDATA += New String(" ", 84)

                    ' Each amount takes 13 characters: a sign character, "0" for zero or positive
                    ' and "-" for negative, followed by the absolute value padded to 12 digits.
                    ' For example, 5678 gives "0000000005678", -1234 gives "-000000001234" and 0
                    ' gives "0000000000000". The format has no decimal places, so any fraction is
                    ' rounded off. A value of 10^12 or more yields extra digits and lengthens the
                    ' line.
                    WW_CSVDATA += If(DR.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0011"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0012"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0013"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0016"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0021"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0022"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0023"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0026"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0032"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0042"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0051"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0052"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0053"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0056"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0061"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0062"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0063"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0066") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0066"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0071"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0072"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0073"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0076"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0081"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0082"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0083"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0086"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0091"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0092"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0093"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0096"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0101"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0102"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0103"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0106"))).ToString("000000000000"))

                    ' The first line is 100 header characters plus 34 fields of 13 characters
                    ' (442), so 482 spaces are added to bring it to exactly 1024 characters.
                    WW_CSVDATA += New String(" ", 482)
                    ' vbNewLine ends each line with a carriage return and line feed, which are not
                    ' counted in the 1024 characters.
                    WW_CSVDATA += vbNewLine

                    ' The second line repeats the same header layout with data version "02".
                    ' Refer2 is queried again for DIV, so both lines carry the same prefix unless
                    ' the lookup changes between the two calls.
                    WW_CSVDATA += Date.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    WW_CSVDATA += Val(DR.Item("tb1_TCD")).ToString("00")
                    WW_CSVDATA += Val(W出力保険者番号).ToString("000")
                    '***** データバージョン(02)
                    WW_CSVDATA += "02"
                    '***** 作成年月日
                    WW_CSVDATA += Date.Today.ToString("yyMMdd")
                    '***** 作成区分
                    WW_CSVDATA += Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    '***** FILLER(0)
                    WW_CSVDATA += New String(" ", 84)

                    ' The same 13-character sign-and-amount format as the first line, applied to
                    ' the 42 columns J0111 to J0205.
                    WW_CSVDATA += If(DR.Item("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0111"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0112"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0113"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0114") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0114"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0115"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0121"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0122"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0123"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0124") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0124"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0124"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0125") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0125"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0125"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0132"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0142"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0151"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0152"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0153") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0153"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0153"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0154") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0154"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0154"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0155") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0155"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0155"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0161"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0162"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0163"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0164") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0164"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0164"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0165"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0171"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0172"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0173"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0174") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0174"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0174"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0175"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0181"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0182"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0183") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0183"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0183"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0184") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0184"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0184"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0185") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0185"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0185"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0191"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0192"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0193"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0193"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0194") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0194"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0194"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0195") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0195"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0195"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0201") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0201"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0202") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0202"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0203") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0203"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0204") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0204"))).ToString("000000000000"))
                    WW_CSVDATA += If(DR.Item("tb1_J0205") >= 0, "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0205"))).ToString("000000000000"))

                    ' 100 header characters plus 42 fields of 13 characters is 646, so 378 spaces
                    ' bring the second line to 1024 characters as well.
                    WW_CSVDATA += New String(" ", 378)
                    WW_CSVDATA += vbNewLine

                    '***** 出力
                    sw.Write(WW_CSVDATA)

                    ' Counted only after the write succeeds. A row that throws while its text is
                    ' being built is not counted.
                    OUTCNT += 1
                End While
            End If

            '***** ファイルCLOSE
            sw.Close()

        Catch ex As Exception

            ' Setting the count to zero makes the Finally block delete the partly written file, so
            ' a failure never leaves a truncated output behind.
            OUTCNT = 0
            ' The original exception is kept as the inner exception, and the message is prefixed
            ' with the method name so callers can see where it came from.
            Throw New Exception("DJOY0501 " & ex.Message, ex)

        Finally
            ' Closes the writer on both the success and the error path. Closing a StreamWriter
            ' that the Try block already closed has no further effect.
            If sw IsNot Nothing Then
                sw.Close()
            End If

            ' The file is kept only when at least one record was written. With no rows, or after
            ' an error reset OUTCNT, the file is removed, and a caller finds either a file with at
            ' least one record or no file at all.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is a running total kept across calls; it is only ever added to here and
                ' is not reset.
                JISCNT += OUTCNT
            End If

            ' The reader is disposed last, after the file has been dealt with, on every path.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception, including the case where
        ' no rows matched and the file was deleted.
        DJOY0501 = True

    End Function
End Class
