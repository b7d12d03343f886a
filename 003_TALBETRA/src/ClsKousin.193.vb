' Recomputes a set of derived columns in JISY10 for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It reads the matching JISY10 rows, fetches source figures for each row from
' JISY06, JISY07001, JISY07002 and JISY081 through JISY0814 via Refer2, and writes them back with
' one UPDATE per row keyed by PKSEQ. The gikbn1 argument chooses between the single insurer in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and every insurer flagged in 保険者マスタ. Each row's new values depend only on its own
' NENDO, TCD, HCD and J0081, so the order in which rows arrive does not matter.
Option Explicit On

Partial Public Class ClsKousin
    ''' <summary>データ更新 JISY10</summary>
    Public Function J09001更(ByVal gikbn1 As Integer) As Boolean
        Dim SQLcmd As String = ""        'SQLコマンド
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' Each column is aliased with the tb1_ prefix, and the rs.Item lookups below depend on
        ' those aliases.
        SQLcmd = "select "
        SQLcmd &= " tb1.PKSEQ as tb1_PKSEQ"   'シーケンス
        SQLcmd &= ",tb1.NENDO as tb1_NENDO"     '年度
        SQLcmd &= ",tb1.TUKI as tb1_TUKI"     '月
        SQLcmd &= ",tb1.TCD as tb1_TCD"     '都道府県コード
        SQLcmd &= ",tb1.HCD as tb1_HCD"     '保険者番号
        SQLcmd &= ",tb1.DIV as tb1_DIV"     '区分
        SQLcmd &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQLcmd &= ",tb1.J0051 as tb1_J0051"
        SQLcmd &= ",tb1.J0061 as tb1_J0061"
        SQLcmd &= ",tb1.J0071 as tb1_J0071"
        SQLcmd &= ",tb1.J0081 as tb1_J0081"
        SQLcmd &= ",tb1.J0082 as tb1_J0082"
        SQLcmd &= ",tb1.J0111 as tb1_J0111"
        SQLcmd &= ",tb1.J0121 as tb1_J0121"
        SQLcmd &= ",tb1.J0131 as tb1_J0131"
        SQLcmd &= ",tb1.J0132 as tb1_J0132"
        SQLcmd &= ",tb1.J0133 as tb1_J0133"
        SQLcmd &= ",tb1.J0161 as tb1_J0161"
        SQLcmd &= ",tb1.J0162 as tb1_J0162"
        SQLcmd &= ",tb1.J0211 as tb1_J0211"
        SQLcmd &= ",tb1.J0221 as tb1_J0221"
        SQLcmd &= ",tb1.J0231 as tb1_J0231"
        SQLcmd &= ",tb1.J0232 as tb1_J0232"
        SQLcmd &= ",tb1.J0233 as tb1_J0233"
        SQLcmd &= ",tb1.J0261 as tb1_J0261"
        SQLcmd &= ",tb1.J0262 as tb1_J0262"
        SQLcmd &= ",tb1.J0311 as tb1_J0311"
        SQLcmd &= ",tb1.J0321 as tb1_J0321"
        SQLcmd &= ",tb1.J0331 as tb1_J0331"
        SQLcmd &= ",tb1.J0332 as tb1_J0332"
        SQLcmd &= ",tb1.J0333 as tb1_J0333"
        SQLcmd &= ",tb1.J0361 as tb1_J0361"
        SQLcmd &= ",tb1.J0362 as tb1_J0362"
        SQLcmd &= ",tb1.J0411 as tb1_J0411"
        SQLcmd &= ",tb1.J0421 as tb1_J0421"
        SQLcmd &= ",tb1.J0431 as tb1_J0431"
        SQLcmd &= ",tb1.J0432 as tb1_J0432"
        SQLcmd &= ",tb1.J0433 as tb1_J0433"
        SQLcmd &= ",tb1.J0461 as tb1_J0461"
        SQLcmd &= ",tb1.J0462 as tb1_J0462"
        SQLcmd &= ",tb1.J0511 as tb1_J0511"
        SQLcmd &= ",tb1.J0521 as tb1_J0521"
        SQLcmd &= ",tb1.J0531 as tb1_J0531"
        SQLcmd &= ",tb1.J0532 as tb1_J0532"
        SQLcmd &= ",tb1.J0533 as tb1_J0533"
        SQLcmd &= ",tb1.J0561 as tb1_J0561"
        SQLcmd &= ",tb1.J0562 as tb1_J0562"
        SQLcmd &= " from JISY10 as tb1"

        ' Rows are limited to DIV 0 and HCD 1 to 299, with the year quoted as text. With gikbn1 =
        ' 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1, every HCD
        ' whose 保険者マスタ row for the same TCD has SEL = 1 qualifies. Any other gikbn1 satisfies
        ' neither branch, so nothing is updated and True is still returned.
        SQLcmd &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
                & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 " _
                & " and  DIV = 00 "

        Try
            'Select実行
            rs = db.ExecuteSql2(SQLcmd)

            ' With no matching rows the loop is skipped and the method still returns True.
            If rs.HasRows Then
                Do While rs.Read

                    '計算(J0051)
                    Dim JI0151_0154_00 As Decimal
                    Dim JI0151_0154_01 As Decimal

                    ' J0051 is the DIV 00 figure minus the DIV 01 figure of the same JISY06
                    ' expression for this row's year, prefecture and insurer. For example, 500 and
                    ' 120 give 380.
                    JI0151_0154_00 = Refer2("JISY06", "J0151-J0154", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    JI0151_0154_01 = Refer2("JISY06", "J0151-J0154", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 01", "")
                    Dim w_J0051 As Decimal = JI0151_0154_00 - JI0151_0154_01

                    '計算(J0061)
                    Dim JI0162_00 As Decimal
                    Dim JI0162_01 As Decimal

                    ' J0061 is built the same way as J0051, from J0162 at DIV 00 minus DIV 01.
                    JI0162_00 = Refer2("JISY06", "J0162", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    JI0162_01 = Refer2("JISY06", "J0162", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 01", "")
                    Dim w_J0061 As Decimal = JI0162_00 - JI0162_01

                    ' J0081 is the only stored data column the calculation reads. It is not
                    ' rewritten here; J0082 is derived from it.
                    Dim w_J0081 As Decimal = rs.Item("tb1_J0081")

                    ' Each lookup is keyed by this row's NENDO, TCD and HCD. The JISY07001 and
                    ' JISY07002 lookups are restricted to DIV 00, while the JISY081, JISY0812,
                    ' JISY0813 and JISY0814 lookups carry no DIV condition.
                    Dim JI07001_J1215 As Decimal = Refer2("JISY07001", "J1215", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J1191 As Decimal = Refer2("JISY07002", "J1191", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI081_J0192 As Decimal = Refer2("JISY081", "J0192", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    Dim JI07001_J1221 As Decimal = Refer2("JISY07001", "J1221", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07001_J2215 As Decimal = Refer2("JISY07001", "J2215", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J2191 As Decimal = Refer2("JISY07002", "J2191", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI0812_J0192 As Decimal = Refer2("JISY0812", "J0192", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    Dim JI07001_J2221 As Decimal = Refer2("JISY07001", "J2221", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J3215 As Decimal = Refer2("JISY07002", "J3215", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J3191 As Decimal = Refer2("JISY07002", "J3191", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI0813_J0192 As Decimal = Refer2("JISY0813", "J0192", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    Dim JI07002_J3221 As Decimal = Refer2("JISY07002", "J3221", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J4215 As Decimal = Refer2("JISY07002", "J4215", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J4191 As Decimal = Refer2("JISY07002", "J4191", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI0814_J0192 As Decimal = Refer2("JISY0814", "J0192", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    Dim JI07002_J4221 As Decimal = Refer2("JISY07002", "J4221", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J5215 As Decimal = Refer2("JISY07002", "J5215", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim JI07002_J5191 As Decimal = Refer2("JISY07002", "J5191", "NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = 00", "")

                    '32/100 (小数点以下四捨五入)
                    Dim w_1221_32 As Decimal = cm.Round((JI07001_J1221 * 32 / 100), 0, MidpointRounding.AwayFromZero)
                    Dim w_2221_32 As Decimal = cm.Round((JI07001_J2221 * 32 / 100), 0, MidpointRounding.AwayFromZero)
                    Dim w_3221_32 As Decimal = cm.Round((JI07002_J3221 * 32 / 100), 0, MidpointRounding.AwayFromZero)
                    Dim w_4221_32 As Decimal = cm.Round((JI07002_J4221 * 32 / 100), 0, MidpointRounding.AwayFromZero)

                    '計算(J0532)
                    Dim w_J0532_bunbo As Decimal = JI07002_J5215 + JI07002_J5191
                    Dim w_J0532_bunshi As Decimal = JI081_J0192 + JI0812_J0192 + JI0813_J0192 + JI0814_J0192

                    Dim SQLup As String
                    ' Every listed column is overwritten from the freshly fetched figures,
                    ' regardless of what the select returned for it.
                    SQLup = "UPDATE JISY10 SET "
                    SQLup &= " J0051 =  " & w_J0051
                    SQLup = SQLup & ",J0061 =  " & w_J0061
                    SQLup = SQLup & ",J0071 =  " & (w_J0051 + w_J0061)
                    ' J0082 is half of J0081 rounded to a whole number. J0081 = 7 gives 3.5, which
                    ' the AwayFromZero mode requested turns into 4.
                    SQLup = SQLup & ",J0082 =  " & cm.Round(((w_J0081 * 1) / 2), 0, MidpointRounding.AwayFromZero)
                    SQLup = SQLup & ",J0111 =  " & JI07001_J1215
                    SQLup = SQLup & ",J0121 =  " & JI07002_J1191
                    SQLup = SQLup & ",J0131 =  " & (JI07001_J1215 + JI07002_J1191)
                    ' J0132, J0232, J0332 and J0432 take J0193 straight from JISY081, JISY0812,
                    ' JISY0813 and JISY0814 inside the string. J0192 from the same tables was
                    ' fetched earlier because it is reused in J0532 and J0533.
                    SQLup = SQLup & ",J0132 =  " & Refer2("JISY081", "J0193", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    SQLup = SQLup & ",J0133 =  " & JI081_J0192
                    SQLup = SQLup & ",J0161 =  " & JI07001_J1221
                    SQLup = SQLup & ",J0162 =  " & w_1221_32
                    SQLup = SQLup & ",J0211 =  " & JI07001_J2215
                    SQLup = SQLup & ",J0221 =  " & JI07002_J2191
                    SQLup = SQLup & ",J0231 =  " & (JI07001_J2215 + JI07002_J2191)
                    SQLup = SQLup & ",J0232 =  " & Refer2("JISY0812", "J0193", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    SQLup = SQLup & ",J0233 =  " & JI0812_J0192
                    SQLup = SQLup & ",J0261 =  " & JI07001_J2221
                    SQLup = SQLup & ",J0262 =  " & w_2221_32
                    SQLup = SQLup & ",J0311 =  " & JI07002_J3215
                    SQLup = SQLup & ",J0321 =  " & JI07002_J3191
                    SQLup = SQLup & ",J0331 =  " & (JI07002_J3215 + JI07002_J3191)
                    SQLup = SQLup & ",J0332 =  " & Refer2("JISY0813", "J0193", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    SQLup = SQLup & ",J0333 =  " & JI0813_J0192
                    SQLup = SQLup & ",J0361 =  " & JI07002_J3221
                    SQLup = SQLup & ",J0362 =  " & w_3221_32
                    SQLup = SQLup & ",J0411 =  " & JI07002_J4215
                    SQLup = SQLup & ",J0421 =  " & JI07002_J4191
                    SQLup = SQLup & ",J0431 =  " & (JI07002_J4215 + JI07002_J4191)
                    SQLup = SQLup & ",J0432 =  " & Refer2("JISY0814", "J0193", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD"), "")
                    SQLup = SQLup & ",J0433 =  " & JI0814_J0192
                    SQLup = SQLup & ",J0461 =  " & JI07002_J4221
                    SQLup = SQLup & ",J0462 =  " & w_4221_32
                    SQLup = SQLup & ",J0511 =  " & JI07002_J5215
                    SQLup = SQLup & ",J0521 =  " & JI07002_J5191
                    SQLup = SQLup & ",J0531 =  " & (JI07002_J5215 + JI07002_J5191)
                    ' A zero denominator yields 0 instead of dividing, because Decimal division by
                    ' zero would throw and end the whole run through the Catch. Otherwise the
                    ' ratio is rounded to 8 places with the ToEven mode requested. For example, 3
                    ' / 7 = 0.428571428... becomes 0.42857143.
                    SQLup = SQLup & ",J0532 =  " & If(w_J0532_bunbo = 0, 0, cm.Round((w_J0532_bunshi / w_J0532_bunbo), 8, MidpointRounding.ToEven))
                    SQLup = SQLup & ",J0533 =  " & (JI081_J0192 + JI0812_J0192 + JI0813_J0192 + JI0814_J0192)
                    ' J0561 totals the four unrounded bases, while J0562 below totals the four
                    ' already rounded shares, so J0562 can differ from 32/100 of J0561. For
                    ' example, bases 1234 and 1250 give shares 395 and 400, which sum to 795,
                    ' while 32/100 of 2484 is 794.88.
                    SQLup = SQLup & ",J0561 =  " & (JI07001_J1221 + JI07001_J2221 + JI07002_J3221 + JI07002_J4221)
                    SQLup = SQLup & ",J0562 =  " & (w_1221_32 + w_2221_32 + w_3221_32 + w_4221_32)
                    ' PKSEQ identifies the single JISY10 row to overwrite, so each fetched row
                    ' updates only itself.
                    SQLup += (" where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";")

                    ' The update is issued while the reader is still open, one statement per
                    ' fetched row.
                    db.ExecuteSql(SQLup)

                Loop
            End If
            ' Reached only after the loop finishes. Any failure goes to the Catch, so callers see
            ' either True or an exception.
            rtn = True
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException so its details and stack trace survive.
            Throw New Exception("J09001更 " & ex.Message, ex)
        Finally
            ' rs stays Nothing if the select itself failed, hence the check. Otherwise the reader
            ' is disposed on success and on failure alike.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        Return rtn
    End Function

End Class
