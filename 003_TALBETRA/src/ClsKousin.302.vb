' Rebuilds the work table JISY07WK from JISY08F221 for the year gﾈﾝﾄﾞ and prefecture
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, inserting one row per qualifying source row with a combined count and a
' count-times-J0017 amount. J06031更21 empties JISY07WK and then covers DIV 1–9 and 16–24, pairing
' each row with its DIV+30 row in JISY08F221 and with JISY09F21. J06031更212 leaves the table as it
' is and appends DIV 10–15 and 25–30, pairing with JISY09F21B through DIVY7. Calling J06031更21
' first and J06031更212 second leaves both ranges in the table, while the reverse order wipes the
' J06031更212 rows.
Partial Public Class ClsKousin

    '共通メソッドクラス呼出

    Public Function J06031更21(gikbn1 As Integer) As Boolean
        ' Reader over the selected source rows; it is disposed in Finally whether the loop ends
        ' normally or throws.
        Dim RecData As Odbc.OdbcDataReader = Nothing '読込データ
        Dim strSql As String
        Dim blnOut As Boolean = False

        ' Runs before the Try, so a failure here reaches the caller without the method-name
        ' prefix; only this method clears the table, which is why J06031更212 can append to what it
        ' leaves.
        db.ExecuteSql("Delete From JISY07WK")

        strSql = "select "
        strSql += " tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TUKI as tb1_TUKI"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.DIV as tb1_DIV"
        strSql += ",tb1.CHKKEY as tb1_CHKKEY"
        strSql += ",tb1.J0001 as tb1_J0001"
        strSql += ",tb1.J0002 as tb1_J0002"
        strSql += ",tb1.J0003 as tb1_J0003"
        strSql += ",tb1.J0004 as tb1_J0004"
        strSql += ",tb1.J0010 as tb1_J0010"
        strSql += ",tb1.J0011 as tb1_J0011"
        strSql += ",tb1.J0014 as tb1_J0014"
        strSql += ",tb1.J0017 as tb1_J0017"
        strSql += " from JISY08F221 as tb1"
        ' gikbn1 picks the insurers: 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every HCD whose 保険者マスタ row
        ' for the same TCD has SEL = 1, and any other value matches neither branch, so no rows are
        ' read. A row also needs a non-empty J0010, HCD 300–887, and a non-zero J0011 on itself,
        ' on its DIV+30 twin in JISY08F221, or on the JISY09F21 row at DIV or DIV+30.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                  "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                  "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" &
                  "  and  tb1.J0010<>''" &
                  "  and  tb1.HCD between 300 and 887" &
                  "  and  (tb1.DIV between 01 and 09  or  tb1.DIV between 16 and 24)" &
                  "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F221 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)" &
                  "  or   (select J0011 from JISY09F21 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV) <>0" &
                  "  or   (select J0011 from JISY09F21 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0) "

        Try
            ' The inserts below run through db.ExecuteSql while this reader is still open and
            ' being read row by row.
            RecData = db.ExecuteSql2(strSql)
            ''**Processing ***********************************************************************

            If RecData.HasRows Then
                ' 読込レコードがなくなるまで繰り返し 
                While RecData.Read

                    ' Count A is the row's J0011 minus J0014, plus the same difference that Refer2
                    ' reads from the JISY08F221 row with DIV+30. Because + binds tighter than &,
                    ' only DIV+30 is computed inside the string, so DIV 5 looks up DIV = 35; the
                    ' trailing + 0 turns the late-bound result into a number.
                    Dim J0011AHO As Decimal '縦計A外（本）実数-9の実数-9
                    J0011AHO = (RecData("tb1_J0011") - RecData("tb1_J0014")) + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & RecData("tb1_NENDO") & "' And TCD = " & RecData("tb1_TCD") & " And HCD = " & RecData("tb1_HCD") & " And DIV = " & RecData("tb1_DIV") + 30, "") + 0
                    ' Count B adds the J0011-J0014 differences that Refer2 reads from JISY09F21 at
                    ' the same DIV and at DIV+30, keyed on the same NENDO, TCD and HCD.
                    Dim J0011BHO As Decimal '縦計B外（本）実数-9の実数-9
                    J0011BHO = Refer2("JISY09F21", "J0011-J0014", "NENDO = '" & RecData("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecData("tb1_TCD") & " And " & "HCD" & " = " & RecData("tb1_HCD") & " And " & "DIV" & " = " & RecData("tb1_DIV"), "") + Refer2("JISY09F21", "J0011-J0014", "NENDO = '" & RecData("tb1_NENDO") & "' And TCD = " & RecData("tb1_TCD") & " And HCD = " & RecData("tb1_HCD") & " And DIV = " & RecData("tb1_DIV") + 30, "") + 0

                    Dim SHYOU As Decimal '計A外＋B外本数計
                    SHYOU = J0011AHO + J0011BHO
                    Dim HANBETSU As Decimal  '簡易版保険者マスタの検診料金判別
                    ' J0017 of the source row is the unit rate applied to both counts; + 0 forces
                    ' the reader's Object value into numeric arithmetic.
                    HANBETSU = RecData("tb1_J0017") + 0
                    Dim J0040AHO As Decimal  '金額計Ａ外金額計マル1（本）
                    ' Each count is multiplied by the rate and passed through cm.Round separately
                    ' before the two are added. For example, A = 3, B = 4 and J0017 = 1200 give
                    ' products of 3600 and 4800, whose rounded sum becomes the stored amount.
                    J0040AHO = cm.Round(J0011AHO * HANBETSU, 0, 1)
                    Dim J0040BHO As Decimal  '金額計Ｂ外金額計マル1（本）
                    J0040BHO = cm.Round(J0011BHO * HANBETSU, 0, 1)
                    Dim ShouKei As Decimal
                    ShouKei = J0040AHO + J0040BHO

                    ' The value list is matched to this column list purely by position, so adding
                    ' or reordering a column here needs the same change in the values below.
                    strSql = "insert into JISY07WK("
                    strSql += "  NENDO"                                             ' 年度
                    strSql += " ,TUKI"                                               ' 月
                    strSql += " ,TCD"                                                ' 都道府県番号
                    strSql += " ,HCD"                                                ' 保険者番号
                    strSql += " ,DIV"                                                ' 管理番号区分
                    strSql += " ,CHKKEY"                                             ' チェック用キー
                    strSql += " ,J0001"                                              ' 都道府県保険者名称
                    strSql += " ,J0002"                                              ' 都道府県正式名称
                    strSql += " ,J0003"                                              ' 保険者名称
                    strSql += " ,J0004"                                              ' 保険者正式名称
                    strSql += " ,J0040"                                              '合計Ａ本人金額
                    strSql += " ,J0041"                                              '合計Ａ家族金額
                    strSql += " ,J0042"                                              '検診料金判別
                    strSql += " ,J0044"                                              '金額計Ａ本人＋家族計
                    strSql += " ,J0045"                                              '合計Ａ家族計
                    strSql += ")"
                    strSql += " values("
                    strSql += " '" & SqlText(RecData("tb1_NENDO")) & "'"                      ' 年度
                    ' A null TUKI is written as the SQL literal null rather than a quoted empty
                    ' string.
                    strSql += "," & IIf(IsDBNull(RecData("tb1_TUKI")), "null", "'" & SqlText(RecData("tb1_TUKI")) & "'") ' 月
                    ' TCD and HCD are written unquoted as numbers; the text fields are quoted and
                    ' passed through SqlText.
                    strSql += "," & RecData("tb1_TCD").ToString                  ' 都道府県番号
                    strSql += "," & RecData("tb1_HCD").ToString                  ' 保険者番号
                    strSql += ",'" & SqlText(RecData("tb1_DIV")) & "'"                        ' 管理番号区分
                    strSql += ",'" & SqlText(RecData("tb1_CHKKEY")) & "'"                     ' チェック用キー
                    strSql += ",'" & SqlText(RecData("tb1_J0001")) & "'"                      ' 都道府県保険者名称
                    strSql += ",'" & SqlText(RecData("tb1_J0002")) & "'"                      ' 都道府県正式名称
                    strSql += ",'" & SqlText(RecData("tb1_J0003")) & "'"                      ' 保険者名称
                    strSql += ",'" & SqlText(RecData("tb1_J0004")) & "'"                      ' 保険者正式名称
                    ' By position, J0040 receives the source J0010 text, J0041 the count A+B,
                    ' J0042 a fixed 0, J0044 the rate J0017 and J0045 the summed amount; with the
                    ' example figures that is 7 in J0041.
                    strSql += ",'" & SqlText(RecData("tb1_J0010")) & "'"
                    strSql += ",'" & J0011AHO + J0011BHO & "'"
                    strSql += ",0"
                    strSql += ",'" & RecData("tb1_J0017") + 0 & "'"
                    strSql += ",'" & J0040AHO + J0040BHO & "'"
                    strSql += ");"

                    ' One insert is issued per source row, so a row that fails partway leaves the
                    ' earlier inserts in JISY07WK.
                    db.ExecuteSql(strSql)

                End While
            End If
            ''**Processing ***********************************************************************
            blnOut = True

        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is prefixed with
            ' the method name; because this is the only other exit, the method returns True
            ' whenever it returns at all, including when no rows match.
            Throw New Exception("J06031更21 " & ex.Message, ex)
        Finally
            If RecData IsNot Nothing Then RecData.Dispose()
        End Try
        Return blnOut
    End Function


    ''' <summary>
    ''' Companion to J06031更21 for the remaining DIV values; it does not empty JISY07WK, so its rows
    ''' are added to whatever is already there.
    ''' </summary>
    Public Function J06031更212(gikbn1 As Integer) As Boolean
        Dim RecData As Odbc.OdbcDataReader = Nothing '読込データ
        Dim strSql As String
        Dim blnOut As Boolean = False

        strSql = "select "
        strSql += " tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TUKI as tb1_TUKI"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.DIV as tb1_DIV"
        strSql += ",tb1.CHKKEY as tb1_CHKKEY"
        strSql += ",tb1.J0001 as tb1_J0001"
        strSql += ",tb1.J0002 as tb1_J0002"
        strSql += ",tb1.J0003 as tb1_J0003"
        strSql += ",tb1.J0004 as tb1_J0004"
        strSql += ",tb1.J0010 as tb1_J0010"
        strSql += ",tb1.J0011 as tb1_J0011"
        strSql += ",tb1.J0014 as tb1_J0014"
        strSql += ",tb1.J0017 as tb1_J0017"
        strSql += " from JISY08F221 as tb1"
        ' The insurer choice by gikbn1 and the J0010 and HCD filters are the same as in J06031更21.
        ' Here DIV must be 10–15 or 25–30, and the second table is JISY09F21B, whose rows are
        ' matched on DIVY7 instead of DIV.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                  "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                  "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" &
                  "  and  tb1.J0010<>''" &
                  "  and  tb1.HCD between 300 and 887" &
                  "  and  (tb1.DIV between 10 and 15  or  tb1.DIV between 25 and 30)" &
                  "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F221 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)" &
                  "  or   (select J0011 from JISY09F21B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIVY7 = tb1.DIV) <>0" &
                  "  or   (select J0011 from JISY09F21B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIVY7 = tb1.DIV+30) <>0) "

        Try
            ' As above, the inserts are executed while this reader stays open.
            RecData = db.ExecuteSql2(strSql)
            ''**Processing ***********************************************************************

            If RecData.HasRows Then
                ' 読込レコードがなくなるまで繰り返し 
                While RecData.Read

                    Dim J0011AHO As Decimal '縦計A外（本）実数-9の実数-9
                    ' Count A is built exactly as in J06031更21, including the JISY08F221 lookup at
                    ' DIV+30; for example, DIV 12 also reads DIV = 42.
                    J0011AHO = (RecData("tb1_J0011") - RecData("tb1_J0014")) + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & RecData("tb1_NENDO") & "' And TCD = " & RecData("tb1_TCD") & " And HCD = " & RecData("tb1_HCD") & " And DIV = " & RecData("tb1_DIV") + 30, "") + 0
                    Dim J0011BHO As Decimal '縦計B外（本）実数-9の実数-9
                    ' Count B sums the J0011-J0014 differences that Refer2 reads from JISY09F21B
                    ' where DIVY7 equals this row's DIV and where it equals DIV+30.
                    J0011BHO = Refer2("JISY09F21B", "J0011-J0014", "NENDO = '" & RecData("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecData("tb1_TCD") & " And " & "HCD" & " = " & RecData("tb1_HCD") & " And " & "DIVY7" & " = " & RecData("tb1_DIV"), "") + Refer2("JISY09F21B", "J0011-J0014", "NENDO = '" & RecData("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RecData("tb1_TCD") & " And " & "HCD" & " = " & RecData("tb1_HCD") & " And " & "DIVY7" & " = " & RecData("tb1_DIV") + 30, "") + 0

                    Dim SHYOU As Decimal '計A外＋B外本数計
                    SHYOU = J0011AHO + J0011BHO
                    Dim HANBETSU As Decimal  '簡易版保険者マスタの検診料金判別
                    HANBETSU = RecData("tb1_J0017") + 0
                    Dim J0040AHO As Decimal  '金額計Ａ外金額計マル1（本）
                    ' Both counts are priced with the row's J0017 and rounded through cm.Round one
                    ' at a time, as in J06031更21.
                    J0040AHO = cm.Round(J0011AHO * HANBETSU, 0, 1)
                    Dim J0040BHO As Decimal  '金額計Ｂ外金額計マル1（本）
                    J0040BHO = cm.Round(J0011BHO * HANBETSU, 0, 1)
                    Dim ShouKei As Decimal
                    ShouKei = J0040AHO + J0040BHO

                    ' This builds the same column list and positional mapping as the insert in
                    ' J06031更21, so rows from both methods land in identical columns.
                    strSql = "insert into JISY07WK("
                    strSql += "  NENDO"                                             ' 年度
                    strSql += " ,TUKI"                                               ' 月
                    strSql += " ,TCD"                                                ' 都道府県番号
                    strSql += " ,HCD"                                                ' 保険者番号
                    strSql += " ,DIV"                                                ' 管理番号区分
                    strSql += " ,CHKKEY"                                             ' チェック用キー
                    strSql += " ,J0001"                                              ' 都道府県保険者名称
                    strSql += " ,J0002"                                              ' 都道府県正式名称
                    strSql += " ,J0003"                                              ' 保険者名称
                    strSql += " ,J0004"                                              ' 保険者正式名称
                    strSql += " ,J0040"                                              '合計Ａ本人金額
                    strSql += " ,J0041"                                              '合計Ａ家族金額
                    strSql += " ,J0042"                                              '検診料金判別
                    strSql += " ,J0044"                                              '金額計Ａ本人＋家族計
                    strSql += " ,J0045"                                              '合計Ａ家族計
                    strSql += ")"
                    strSql += " values("
                    strSql += " '" & SqlText(RecData("tb1_NENDO")) & "'"                      ' 年度
                    strSql += "," & IIf(IsDBNull(RecData("tb1_TUKI")), "null", "'" & SqlText(RecData("tb1_TUKI")) & "'") ' 月
                    strSql += "," & RecData("tb1_TCD").ToString                  ' 都道府県番号
                    strSql += "," & RecData("tb1_HCD").ToString                  ' 保険者番号
                    strSql += ",'" & SqlText(RecData("tb1_DIV")) & "'"                        ' 管理番号区分
                    strSql += ",'" & SqlText(RecData("tb1_CHKKEY")) & "'"                     ' チェック用キー
                    strSql += ",'" & SqlText(RecData("tb1_J0001")) & "'"                      ' 都道府県保険者名称
                    strSql += ",'" & SqlText(RecData("tb1_J0002")) & "'"                      ' 都道府県正式名称
                    strSql += ",'" & SqlText(RecData("tb1_J0003")) & "'"                      ' 保険者名称
                    strSql += ",'" & SqlText(RecData("tb1_J0004")) & "'"                      ' 保険者正式名称
                    ' J0010 text goes to J0040, the count A+B to J0041, 0 to J0042, J0017 to J0044
                    ' and the summed amount to J0045.
                    strSql += ",'" & SqlText(RecData("tb1_J0010")) & "'"
                    strSql += ",'" & J0011AHO + J0011BHO & "'"
                    strSql += ",0"
                    strSql += ",'" & RecData("tb1_J0017") + 0 & "'"
                    strSql += ",'" & J0040AHO + J0040BHO & "'"
                    strSql += ");"

                    db.ExecuteSql(strSql)

                End While
            End If
            ''**Processing ***********************************************************************
            blnOut = True

        Catch ex As Exception
            ' The wrapped exception's message is prefixed with this method's name so the caller
            ' can tell which of the two passes failed.
            Throw New Exception("J06031更212 " & ex.Message, ex)
        Finally
            If RecData IsNot Nothing Then RecData.Dispose()
        End Try
        Return blnOut
    End Function


End Class
