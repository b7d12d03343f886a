' Recomputes derived amounts in JISY08KF711 for one year, prefecture and category, and writes them
' back row by row. J070111F更1 reads the selected rows through an ODBC reader, pulls matching text
' columns and a rate from JISY08F121 by NENDO, TCD, HCD and DIV, takes a base rate from 基礎率, then
' issues one UPDATE per row keyed by PKSEQ. The year, prefecture and insurer number come from the
' shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call.
Partial Public Class ClsKousin

#Region "J070111F更"


    ''' <summary>
    ''' Ｊ０７０１１１更新
    ''' </summary>
    ''' <param name="gikbn1"></param>
    ''' <param name="g区分"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 1.聴取集計２（保健者別集計）の編集
    ''' </remarks>
    Public Function J070111F更1(gikbn1 As Integer, g区分 As String) As Boolean
        Dim drJ0711 As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sql As String = ""

        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.KBN as tb1_KBN"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0012 as tb1_J0012"
        sql &= ",tb1.J0013 as tb1_J0013"
        sql &= ",tb1.J0161 as tb1_J0161"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0015 as tb1_J0015"
        sql &= ",tb1.J0016 as tb1_J0016"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= ",tb1.J0018 as tb1_J0018"
        sql &= ",tb1.J0019 as tb1_J0019"
        sql &= ",tb1.入力フラグ as tb1_入力フラグ"
        sql &= " from JISY08KF711 as tb1"
        ' gikbn1 is written into the SQL as a literal. With 0, only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' selected; with 1, every insurer whose 保険者マスタ SEL is 1 is selected. Any other value
        ' matches neither branch, so no rows are read. Insurers outside HCD 300 to 887 are never
        ' touched. Doubling quotes in g区分 keeps it inside its string literal.
        sql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" &
               "  and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
               "  and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
               "  and " & "  " & gikbn1.ToString & " = 0)" &
               " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " &
               " = 1 " & " and " & "  " & gikbn1.ToString & "= 1))" &
               "  and " & " tb1.HCD between 300 and 887 " &
               " and " & " tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try

            drJ0711 = CType(Me.db.ExecuteSql2(sql), System.Data.Odbc.OdbcDataReader)


            If drJ0711.HasRows Then

                ' Each row's UPDATE runs before the next Read, so every row is finished before the
                ' reader moves on.
                Do Until drJ0711.Read = False

                    '保健事業情報　貼付有効期間満了年月
                    Dim wIJ0711J0001 As String = Refer("JISY08F121",
                                                     "J0001",
                                                     "NENDO = '" & drJ0711("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drJ0711("tb1_TCD") & " And " & "HCD" & " = " & drJ0711("tb1_HCD") & " And " & "DIV" & " = " & drJ0711("tb1_DIV"),
                                                     "")

                    '確報フラグ
                    Dim w入力フラグ As Decimal
                    ' A missing J0001 in JISY08F121 forces the flag to 0. The amounts below are
                    ' then recomputed instead of kept from the row.
                    If wIJ0711J0001 = "" Then
                        w入力フラグ = 0
                    Else
                        ' When the flag is not 0, the J0018 and J0019 values already stored in the
                        ' row are written back unchanged.
                        w入力フラグ = CType(drJ0711("tb1_入力フラグ"), Decimal)
                    End If


                    Dim wNENDO As Date = CType(drJ0711("tb1_NENDO"), Date)

                    '損害賠償額又は求償額
                    Dim wJ0011 As Decimal = CType(drJ0711("tb1_J0011"), Decimal)
                    '返納金額
                    Dim wJ0012 As Decimal = CType(drJ0711("tb1_J0012"), Decimal)
                    'データヘルス計画策定実績の内訳
                    Dim wJ0161 As Decimal = CType(drJ0711("tb1_J0161"), Decimal)
                    '債務負担額又は交付済額
                    Dim wJ0014 As Decimal = CType(drJ0711("tb1_J0014"), Decimal)
                    '債務負担額又は交付済額割合
                    Dim wJ0015 As Decimal = CType(drJ0711("tb1_J0015"), Decimal)
                    '調整額
                    Dim wJ0016 As Decimal = CType(drJ0711("tb1_J0016"), Decimal)
                    '基礎率 - 負担率
                    Dim wJ0017 As Decimal = Me.cm.Round(Refer2("基礎率", "率",
                                                               "年度 = '" & wNENDO & "' " &
                                                               "And " & "区分コード = 13", ""), 8, 0)

                    'A-2-1）療養諸費の国庫負担額
                    Dim wJ0017_1 As Decimal = Me.cm.Round(Refer2("JISY08F121",
                                                             "J0017",
                                                             "NENDO = '" & drJ0711("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drJ0711("tb1_TCD") & " And " & "HCD" & " = " & drJ0711("tb1_HCD") & " And " & "DIV" & " = " & drJ0711("tb1_DIV"),
                                                             ""), 4, 0)
                    ' Worked example: J0011 = 1000, J0014 = 200 and J0017_1 = 0.5 give (1000 -
                    ' 200) * 0.5 = 400, which is then passed through cm.Round with 0 and 1.
                    Dim wJ0018 As Decimal = If(w入力フラグ = 0, Me.cm.Round((wJ0011 - wJ0014) * wJ0017_1, 0, 1), drJ0711("tb1_J0018"))
                    'A-3 療養給付費等（療養給付費+老健拠出金+新法拠出金）
                    Dim wJ0019 As Decimal = If(w入力フラグ = 0, (Me.cm.Round((wJ0018 * 7) / 10, 0, 1) - Me.cm.Round(wJ0161 * wJ0017_1, 0, 1)) + Me.cm.Round(wJ0018 * wJ0017, 0, 1), drJ0711("tb1_J0019"))

                    'A-2. 療養諸費
                    Dim wJ0019_2 As Decimal = If(w入力フラグ = 0, If(wJ0011 - wJ0014 = 0, 0, Me.cm.Round(Me.cm.Round(((Me.cm.Round((wJ0011 - wJ0014) * 7 / 10, 0, 1) - wJ0161) + wJ0016) / (wJ0011 - wJ0014), 8, 0) * wJ0018, 0, 1)), drJ0711("tb1_J0019"))
                    'A-2-2）療養諸費（老人・新法・退職　上記以外）
                    Dim wJ0019_3 As Decimal = If(w入力フラグ = 0, Me.cm.Round(wJ0012 * wJ0017_1, 0, 1), drJ0711("tb1_J0019"))

                    '区分（DIV）別の設定値
                    Dim wJ0019_DIV As Decimal = If(drJ0711("tb1_DIV") >= "01" And drJ0711("tb1_DIV") <= "15", wJ0019, If(drJ0711("tb1_DIV") >= "16" And drJ0711("tb1_DIV") <= "30", wJ0019_2, wJ0019_3))

                    'データセット
                    Dim wINSSQL As String
                    wINSSQL = "UPDATE JISY08KF711 SET "
                    ' J0001 through J0010 are copied as text from the JISY08F121 row with the same
                    ' NENDO, TCD, HCD and DIV. Quotes are doubled so each value stays inside its
                    ' literal.
                    wINSSQL &= " J0001 = " & " " & "'" & Replace(wIJ0711J0001, "'", "''") & "'"
                    wINSSQL &= ",J0002 = " & " " & "'" & Replace(Refer("JISY08F121",
                "J0002",
                "NENDO = '" & drJ0711("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drJ0711("tb1_TCD") & " And " & "HCD" & " = " & drJ0711("tb1_HCD") & " And " & "DIV" & " = " & drJ0711("tb1_DIV"),
                ""), "'", "''") & "'"
                    wINSSQL &= ",J0003 = " & " " & "'" & Replace(Refer("JISY08F121",
                "J0003",
                "NENDO = '" & drJ0711("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drJ0711("tb1_TCD") & " And " & "HCD" & " = " & drJ0711("tb1_HCD") & " And " & "DIV" & " = " & drJ0711("tb1_DIV"),
                ""), "'", "''") & "'"
                    wINSSQL &= ",J0004 = " & " " & "'" & Replace(Refer("JISY08F121",
                "J0004",
                "NENDO = '" & drJ0711("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drJ0711("tb1_TCD") & " And " & "HCD" & " = " & drJ0711("tb1_HCD") & " And " & "DIV" & " = " & drJ0711("tb1_DIV"),
                ""), "'", "''") & "'"
                    wINSSQL &= ",J0010 = " & " " & "'" & Replace(Refer("JISY08F121",
                "J0010",
                "NENDO = '" & drJ0711("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drJ0711("tb1_TCD") & " And " & "HCD" & " = " & drJ0711("tb1_HCD") & " And " & "DIV" & " = " & drJ0711("tb1_DIV"),
                ""), "'", "''") & "'"
                    '事務費又は予算額の額（[損害賠償額又は求償額（Ｊ0011）]-[返納金額(Ｊ0012)]-[債務負担額又は交付額]ー[債務負担額又は交付済額割合]）
                    wINSSQL &= ",J0013 = " & " " & wJ0011 - wJ0012 - wJ0014 - wJ0015
                    ' Numeric values are appended without quotes. For example, J0011 = 1000, J0012
                    ' = 100, J0014 = 200 and J0015 = 50 store J0013 = 650.
                    wINSSQL &= ",J0017 = " & " " & wJ0017_1
                    wINSSQL &= ",J0018 = " & " " & wJ0018
                    wINSSQL &= ",J0019 = " & " " & wJ0019_DIV

                    '更新SQL編集
                    wINSSQL &= ",入力フラグ = " & " " & w入力フラグ

                    ' Keying on PKSEQ limits each UPDATE to the single row just read.
                    wINSSQL += " where PKSEQ = " & drJ0711("tb1_PKSEQ") & ";"

                    '更新SQL実行
                    Call Me.db.ExecuteSql(wINSSQL)

                Loop

            End If

            rtn = True

        Catch ex As Exception
            ' The function name and g区分 are added to the message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("J070111F更1(" & g区分 & ") " & ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure.
            If Not drJ0711 Is Nothing Then
                drJ0711.Dispose()
            End If

        End Try

        ' Because any failure is rethrown, the caller either receives True or gets an exception.
        Return rtn

    End Function

#End Region

End Class
