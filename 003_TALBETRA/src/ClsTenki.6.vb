' Recomputes carry-over amounts in JISNB and reloads twelve-month totals into JISNC11 for the year
' held in gﾈﾝﾄﾞ. Each method selects source rows for the prefecture code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' limited either to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (flag 0) or to every insurer whose SEL in
' 保険者マスタ is 1 (flag 1). It then walks those rows with an OdbcDataReader from db.ExecuteSql2 and
' sends one UPDATE per row through db.ExecuteSql while the reader is still open. Any error is
' rethrown with the method name prefixed, and the reader is disposed in Finally.
Imports System.Data.Odbc

Partial Public Class ClsTenki

    '-------------------------------------------------------------------------------
    '　機能：JISNBテーブルの繰越金額を更新する関数
    '　引数：gikbn1 - 0:指定保険者のみ  1:選択済み保険者すべて
    '　戻値：True  - 変換成功（失敗時は例外）
    '-------------------------------------------------------------------------------
    Public Function JNB0転7(gikbn1 As Integer) As Boolean

        ' For each JISNB row of the year with HCD 300 to 887, fetches five per-insurer values from
        ' NENB0 and NENB02. Each value decides, for one of five column groups, whether the carried
        ' amount is folded into x2 or left in x5. The UPDATE is computed only from the values just
        ' read, so running the method twice can apply the deductions again to the already-updated
        ' row.
        Dim reader As OdbcDataReader = Nothing
        ' min and max act only as the flags for the J001x and J002x groups; like イ, 伊 and 猪, only
        ' whether they equal zero is used.
        Dim max, min As Decimal

        ' True is assigned only at the end of the Try, and any failure escapes as an exception, so
        ' callers receive either True or an exception, never False.
        JNB0転7 = False

        '-------------------------------------------------------------------------------
        'SQL文の作成
        '-------------------------------------------------------------------------------
        Dim SQL As String = "select "
        ' PKSEQ is selected so that each UPDATE targets exactly the row its values were computed
        ' from.
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each group uses x1 and x2 as results, x5 as the carried amount and a paired deduction
        ' column: J0055 for J0015, J0065 for J0025, J0075 for J0035, J0085 for J0045, J0105 for
        ' J0095.
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0015 as tb1_J0015"
        SQL &= ",tb1.J0055 as tb1_J0055"
        SQL &= ",tb1.J0012 as tb1_J0012"
        SQL &= ",tb1.J0013 as tb1_J0013"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0021 as tb1_J0021"
        SQL &= ",tb1.J0025 as tb1_J0025"
        SQL &= ",tb1.J0065 as tb1_J0065"
        SQL &= ",tb1.J0022 as tb1_J0022"
        SQL &= ",tb1.J0023 as tb1_J0023"
        SQL &= ",tb1.J0024 as tb1_J0024"
        SQL &= ",tb1.J0031 as tb1_J0031"
        SQL &= ",tb1.J0035 as tb1_J0035"
        SQL &= ",tb1.J0075 as tb1_J0075"
        SQL &= ",tb1.J0032 as tb1_J0032"
        SQL &= ",tb1.J0033 as tb1_J0033"
        SQL &= ",tb1.J0034 as tb1_J0034"
        SQL &= ",tb1.J0041 as tb1_J0041"
        SQL &= ",tb1.J0045 as tb1_J0045"
        SQL &= ",tb1.J0085 as tb1_J0085"
        SQL &= ",tb1.J0042 as tb1_J0042"
        SQL &= ",tb1.J0043 as tb1_J0043"
        SQL &= ",tb1.J0044 as tb1_J0044"
        SQL &= ",tb1.J0051 as tb1_J0051"
        SQL &= ",tb1.J0052 as tb1_J0052"
        SQL &= ",tb1.J0053 as tb1_J0053"
        SQL &= ",tb1.J0054 as tb1_J0054"
        SQL &= ",tb1.J0061 as tb1_J0061"
        SQL &= ",tb1.J0062 as tb1_J0062"
        SQL &= ",tb1.J0063 as tb1_J0063"
        SQL &= ",tb1.J0064 as tb1_J0064"
        SQL &= ",tb1.J0071 as tb1_J0071"
        SQL &= ",tb1.J0072 as tb1_J0072"
        SQL &= ",tb1.J0073 as tb1_J0073"
        SQL &= ",tb1.J0074 as tb1_J0074"
        SQL &= ",tb1.J0081 as tb1_J0081"
        SQL &= ",tb1.J0082 as tb1_J0082"
        SQL &= ",tb1.J0083 as tb1_J0083"
        SQL &= ",tb1.J0084 as tb1_J0084"

        SQL &= ",tb1.J0091 as tb1_J0091"
        SQL &= ",tb1.J0095 as tb1_J0095"
        SQL &= ",tb1.J0105 as tb1_J0105"
        SQL &= ",tb1.J0092 as tb1_J0092"
        SQL &= ",tb1.J0093 as tb1_J0093"
        SQL &= ",tb1.J0094 as tb1_J0094"

        SQL &= ",tb1.J0101 as tb1_J0101"
        SQL &= ",tb1.J0102 as tb1_J0102"
        SQL &= ",tb1.J0103 as tb1_J0103"
        SQL &= ",tb1.J0104 as tb1_J0104"


        '---------------
        '　テーブル指定　
        '---------------
        SQL &= " from JISNB as tb1"

        ' A row passes when it matches the year and prefecture, plus either the given HCD with
        ' flag 0 or SEL = 1 with flag 1. A flag other than 0 or 1 matches nothing, so no rows are
        ' updated and True is still returned. With flag 0 and a given HCD outside 300 to 887,
        ' nothing is selected either.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                            & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                             & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                                                & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
                                                 & " TCD = tb1.TCD " _
                                                & " and " & " HCD = tb1.HCD) " _
                                                 & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1))" _
                           & " " & " and " & " tb1.HCD between 300 and 887 "

        Try
            reader = db.ExecuteSql2(SQL, -1)
            '---------------
            'データの読込
            '--------------

            If reader.HasRows Then
                ' Each UPDATE touches only the current PKSEQ, so rows not yet read still hold
                ' their original values when they are reached.
                Do While reader.Read

                    ' The lookup condition uses this row's NENDO, TCD and HCD, pairing each JISNB
                    ' row with the NENB0 data of the same year and insurer; N0B118 drives the
                    ' J001x group.
                    min = Refer2("NENB0", "N0B118", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")


                    ' N0B128 drives the J002x group, just as N0B138 (イ) drives J003x and N0B163
                    ' (伊) drives J004x below.
                    max = Refer2("NENB0", "N0B128", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")

                    Dim イ As Decimal = Refer2("NENB0", "N0B138", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")

                    Dim 伊 As Decimal = Refer2("NENB0", "N0B163", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")

                    ' 猪 is read from NENB02 rather than NENB0 and drives the J009x group.
                    Dim 猪 As Decimal = Refer2("NENB02", "N0B282", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")

                    '更新ＳＱＬ
                    SQL = "UPDATE JISNB SET "
                    ' x1 loses the deduction only when the carried amount is positive. Example:
                    ' J0011 1000, J0015 300, J0055 50 gives 950; with J0015 at 0 or below, J0011
                    ' stays 1000 and J0055 is ignored.
                    SQL &= " J0011 =  " & (If(reader.Item("tb1_J0015") > 0, reader.Item("tb1_J0011") - reader.Item("tb1_J0055"), reader.Item("tb1_J0011")))
                    ' With the flag at zero, the net carried amount moves into x2: J0012 200 with
                    ' the numbers above becomes 200 + (300 - 50) = 450. With a nonzero flag, J0012
                    ' stays 200.
                    SQL &= ",J0012 =  " & (If(min = 0, (If(reader.Item("tb1_J0015") > 0, reader.Item("tb1_J0012") + (reader.Item("tb1_J0015") - reader.Item("tb1_J0055")), reader.Item("tb1_J0012") + reader.Item("tb1_J0015"))), reader.Item("tb1_J0012")))

                    ' x5 is cleared when the flag is zero, otherwise reduced to 300 - 50 = 250.
                    ' Either way x2 + x5 ends at 450, so the flag only decides which column holds
                    ' the net amount.
                    SQL &= ",J0015 =  " & (If(min = 0, 0, (If(reader.Item("tb1_J0015") > 0, reader.Item("tb1_J0015") - reader.Item("tb1_J0055"), reader.Item("tb1_J0015")))))

                    ' The same three rules repeat for each later group, each with its own flag and
                    ' deduction column.
                    SQL &= ",J0021 =  " & (If(reader.Item("tb1_J0025") > 0, reader.Item("tb1_J0021") - reader.Item("tb1_J0065"), reader.Item("tb1_J0021")))
                    SQL &= ",J0022 =  " & (If(max = 0, (If(reader.Item("tb1_J0025") > 0, reader.Item("tb1_J0022") + (reader.Item("tb1_J0025") - reader.Item("tb1_J0065")), reader.Item("tb1_J0022") + reader.Item("tb1_J0025"))), reader.Item("tb1_J0022")))

                    SQL &= ",J0025 =  " & (If(max = 0, 0, (If(reader.Item("tb1_J0025") > 0, reader.Item("tb1_J0025") - reader.Item("tb1_J0065"), reader.Item("tb1_J0025")))))

                    SQL &= ",J0031 =  " & (If(reader.Item("tb1_J0035") > 0, reader.Item("tb1_J0031") - reader.Item("tb1_J0075"), reader.Item("tb1_J0031")))
                    SQL &= ",J0032 =  " & (If(イ = 0, (If(reader.Item("tb1_J0035") > 0, reader.Item("tb1_J0032") + (reader.Item("tb1_J0035") - reader.Item("tb1_J0075")), reader.Item("tb1_J0032") + reader.Item("tb1_J0035"))), reader.Item("tb1_J0032")))

                    SQL &= ",J0035 =  " & (If(イ = 0, 0, (If(reader.Item("tb1_J0035") > 0, reader.Item("tb1_J0035") - reader.Item("tb1_J0075"), reader.Item("tb1_J0035")))))

                    SQL &= ",J0041 =  " & (If(reader.Item("tb1_J0045") > 0, reader.Item("tb1_J0041") - reader.Item("tb1_J0085"), reader.Item("tb1_J0041")))
                    SQL &= ",J0042 =  " & (If(伊 = 0, (If(reader.Item("tb1_J0045") > 0, reader.Item("tb1_J0042") + (reader.Item("tb1_J0045") - reader.Item("tb1_J0085")), reader.Item("tb1_J0042") + reader.Item("tb1_J0045"))), reader.Item("tb1_J0042")))

                    SQL &= ",J0045 =  " & (If(伊 = 0, 0, (If(reader.Item("tb1_J0045") > 0, reader.Item("tb1_J0045") - reader.Item("tb1_J0085"), reader.Item("tb1_J0045")))))


                    ' J009x follows the same rules, keyed on 猪 and deducting J0105.
                    SQL &= ",J0091 =  " & (If(reader.Item("tb1_J0095") > 0, reader.Item("tb1_J0091") - reader.Item("tb1_J0105"), reader.Item("tb1_J0091")))
                    SQL &= ",J0092 =  " & (If(猪 = 0, (If(reader.Item("tb1_J0095") > 0, reader.Item("tb1_J0092") + (reader.Item("tb1_J0095") - reader.Item("tb1_J0105")), reader.Item("tb1_J0092") + reader.Item("tb1_J0095"))), reader.Item("tb1_J0092")))

                    SQL &= ",J0095 =  " & (If(猪 = 0, 0, (If(reader.Item("tb1_J0095") > 0, reader.Item("tb1_J0095") - reader.Item("tb1_J0105"), reader.Item("tb1_J0095")))))

                    ' The row is located by PKSEQ alone; NENDO, TCD and HCD are not repeated in
                    ' this WHERE.
                    SQL &= " where PKSEQ = " & reader.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(SQL, -1)
                Loop
            End If

            JNB0転7 = True

            Exit Function

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name prefix shows
            ' which step failed.
            Throw New Exception("JNB0転7 " & ex.Message, ex)

        Finally
            ' Runs after both the normal Exit Function and the rethrow; reader is still Nothing
            ' only if ExecuteSql2 itself threw.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：JISNC11テーブルの（特定疾病）値を更新する関数
    '　引数：g選択 - 0:指定保険者のみ  1:選択済み保険者すべて
    '　戻値：True  - 変換成功（失敗時は例外）
    '-------------------------------------------------------------------------------
    Public Function TALRORA11転1(g選択 As Integer) As Boolean

        ' Sums GETUC0 per TCD/HCD over a twelve-month TUKI window and overwrites the matching J1
        ' columns of JISNC11 for year gﾈﾝﾄﾞ. The sums replace the stored values rather than adding
        ' to them, so repeating the run on unchanged source data gives the same result.
        Dim reader As OdbcDataReader = Nothing

        TALRORA11転1 = False


        '-------------------------------------------------------------------------------
        'SQL文の作成
        '-------------------------------------------------------------------------------
        Dim SQL As String = "select "
        SQL &= " TCD   as tb1_TCD"
        SQL &= ",HCD   as tb1_HCD"
        ' Each sum feeds one JISNC11 column in the UPDATE below, and the alias keeps the source
        ' column name so the mapping is readable there.
        SQL &= ", sum(G0C002) as tb1_G0C002"
        SQL &= ", sum(G0C003) as tb1_G0C003"
        SQL &= ", sum(G0C006) as tb1_G0C006"
        SQL &= ", sum(G0C182) as tb1_G0C182"
        SQL &= ", sum(G0C183) as tb1_G0C183"
        SQL &= ", sum(G0C186) as tb1_G0C186"
        SQL &= ", sum(G0C095) as tb1_G0C095"
        SQL &= ", sum(G0C098) as tb1_G0C098"
        SQL &= ", sum(G0C008) as tb1_G0C008"
        SQL &= ", sum(G0C009) as tb1_G0C009"
        SQL &= ", sum(G0C012) as tb1_G0C012"

        SQL &= ", sum(G0C014) as tb1_G0C014"
        SQL &= ", sum(G0C015) as tb1_G0C015"
        SQL &= ", sum(G0C018) as tb1_G0C018"
        SQL &= ", sum(G0C100) as tb1_G0C100"
        SQL &= ", sum(G0C101) as tb1_G0C101"
        SQL &= ", sum(G0C104) as tb1_G0C104"

        '---------------
        '　テーブル指定　
        '---------------
        SQL &= " from GETUC0 as tb1 "

        ' Unlike JNB0転7, insurers 1 to 299 are included as well as 300 to 887, each range with its
        ' own window. DateAdd shifts gﾈﾝﾄﾞ by months, so the first range reads months +5 through
        ' +16 and the second +4 through +15, twelve months each, inclusive. HCD values outside
        ' both ranges never match, and flag handling is the same as in JNB0転7.
        SQL = SQL & "  where tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" &
                             " and" & " ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & "" & " = 0) or ((select SEL from 保険者マスタ where" &
                                                 " TCD = tb1.TCD" &
                                                " and " & "HCD = tb1.HCD) = 1" &
                                                 " and " & g選択.ToString & "" & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "')" _
                           & " or " & "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        ' Grouping yields one row per insurer, so each insurer's JISNC11 row is updated once. An
        ' insurer with no GETUC0 rows in its window gets no UPDATE and keeps its previous values.
        SQL &= " group by tcd, hcd;"

        Try
            reader = db.ExecuteSql2(SQL, -1)
            '---------------
            'データの読込
            '--------------

            If reader.HasRows Then
                Do While reader.Read
                    '更新ＳＱＬ
                    SQL = "UPDATE JISNC11 SET "
                    ' Within each group the first, second and third sums go to J1xx1, J1xx2 and
                    ' J1xx6; the J103x group receives only J1032 and J1036.
                    SQL &= " J1011 =  " & reader.Item("tb1_G0C002").ToString
                    SQL &= ",J1012 =  " & reader.Item("tb1_G0C003").ToString
                    SQL &= ",J1016 =  " & reader.Item("tb1_G0C006").ToString
                    SQL &= ",J1021 =  " & reader.Item("tb1_G0C182").ToString
                    SQL &= ",J1022 =  " & reader.Item("tb1_G0C183").ToString
                    SQL &= ",J1026 =  " & reader.Item("tb1_G0C186").ToString
                    SQL &= ",J1032 =  " & reader.Item("tb1_G0C095").ToString
                    SQL &= ",J1036 =  " & reader.Item("tb1_G0C098").ToString

                    SQL &= ",J1041 =  " & reader.Item("tb1_G0C008").ToString
                    SQL &= ",J1042 =  " & reader.Item("tb1_G0C009").ToString
                    SQL &= ",J1046 =  " & reader.Item("tb1_G0C012").ToString

                    SQL &= ",J1051 =  " & reader.Item("tb1_G0C014").ToString
                    SQL &= ",J1052 =  " & reader.Item("tb1_G0C015").ToString
                    SQL &= ",J1056 =  " & reader.Item("tb1_G0C018").ToString

                    SQL &= ",J1081 =  " & reader.Item("tb1_G0C100").ToString
                    SQL &= ",J1082 =  " & reader.Item("tb1_G0C101").ToString
                    SQL &= ",J1086 =  " & reader.Item("tb1_G0C104").ToString

                    ' The year comes from gﾈﾝﾄﾞ because the grouped result carries no year column,
                    ' so every JISNC11 row of that year and insurer receives the same values.
                    SQL &= " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & reader.Item("tb1_TCD") & " and HCD = " & reader.Item("tb1_HCD") & ";"

                    db.ExecuteSql(SQL, -1)
                Loop
            End If

            ' Reached only after every grouped row has been written.
            TALRORA11転1 = True

            Exit Function

        Catch ex As Exception
            Throw New Exception("TALRORA11転1 " & ex.Message, ex)

        Finally
            If reader IsNot Nothing Then reader.Dispose()
        End Try

    End Function

    '-------------------------------------------------------------------------------
    '　機能：JISNC11テーブルの（特定疾病以外）値を更新する関数
    '　引数：g選択 - 0:指定保険者のみ  1:選択済み保険者すべて
    '　戻値：True  - 変換成功（失敗時は例外）
    '-------------------------------------------------------------------------------
    Public Function TALRORA11転2(g選択 As Integer) As Boolean

        ' Follows the same steps as TALRORA11転1, but sums GETUC02 and writes the J2 columns of
        ' JISNC11; the same True-or-exception contract applies.
        Dim reader As OdbcDataReader = Nothing

        TALRORA11転2 = False


        '-------------------------------------------------------------------------------
        'SQL文の作成
        '-------------------------------------------------------------------------------
        Dim SQL As String = "select "
        SQL &= " TCD   as tb1_TCD"
        SQL &= ",HCD   as tb1_HCD"
        ' J20x1, J20x2 and J20x6 again take a group's three sums in order; the J203x group gets
        ' only J2032 and J2036.
        SQL &= ", sum(G0C188) as tb1_G0C188"
        SQL &= ", sum(G0C189) as tb1_G0C189"
        SQL &= ", sum(G0C192) as tb1_G0C192"
        SQL &= ", sum(G0C194) as tb1_G0C194"
        SQL &= ", sum(G0C195) as tb1_G0C195"
        SQL &= ", sum(G0C198) as tb1_G0C198"
        SQL &= ", sum(G0C200) as tb1_G0C200"
        SQL &= ", sum(G0C203) as tb1_G0C203"

        SQL &= ", sum(G0C217) as tb1_G0C217"
        SQL &= ", sum(G0C218) as tb1_G0C218"
        SQL &= ", sum(G0C221) as tb1_G0C221"

        SQL &= ", sum(G0C229) as tb1_G0C229"
        SQL &= ", sum(G0C230) as tb1_G0C230"
        SQL &= ", sum(G0C233) as tb1_G0C233"

        '---------------
        '　テーブル指定　
        '---------------
        SQL &= " from GETUC02 as tb1 "

        ' Selection and the two twelve-month windows are the same as in TALRORA11転1; the data comes
        ' from GETUC02.
        SQL = SQL & "  where tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & " and" & " ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & "" & " = 0) or ((select SEL from 保険者マスタ where" & " TCD = tb1.TCD" & " and " & "HCD = tb1.HCD) = 1" & " and " & g選択.ToString & "" & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "')" _
                           & " or " & "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        ' Grouping again gives one UPDATE per insurer; insurers without GETUC02 rows in their
        ' window keep their earlier J2 values.
        SQL &= " group by tcd, hcd;"

        Try
            reader = db.ExecuteSql2(SQL, -1)
            '---------------
            'データの読込
            '--------------

            If reader.HasRows Then
                Do While reader.Read
                    '更新ＳＱＬ
                    SQL = "UPDATE JISNC11 SET "
                    ' This overwrites only the J2 columns. The J1 columns written by TALRORA11転1 are
                    ' untouched and both steps read only monthly tables, so the two can run in
                    ' either order.
                    SQL &= " J2011 =  " & reader.Item("tb1_G0C188").ToString
                    SQL &= ",J2012 =  " & reader.Item("tb1_G0C189").ToString
                    SQL &= ",J2016 =  " & reader.Item("tb1_G0C192").ToString
                    SQL &= ",J2021 =  " & reader.Item("tb1_G0C194").ToString
                    SQL &= ",J2022 =  " & reader.Item("tb1_G0C195").ToString
                    SQL &= ",J2026 =  " & reader.Item("tb1_G0C198").ToString
                    SQL &= ",J2032 =  " & reader.Item("tb1_G0C200").ToString
                    SQL &= ",J2036 =  " & reader.Item("tb1_G0C203").ToString

                    SQL &= ",J2061 =  " & reader.Item("tb1_G0C217").ToString
                    SQL &= ",J2062 =  " & reader.Item("tb1_G0C218").ToString
                    SQL &= ",J2066 =  " & reader.Item("tb1_G0C221").ToString

                    SQL &= ",J2081 =  " & reader.Item("tb1_G0C229").ToString
                    SQL &= ",J2082 =  " & reader.Item("tb1_G0C230").ToString
                    SQL &= ",J2086 =  " & reader.Item("tb1_G0C233").ToString


                    ' As in TALRORA11転1, a TCD/HCD with no JISNC11 row is skipped.
                    SQL &= " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & reader.Item("tb1_TCD") & " and HCD = " & reader.Item("tb1_HCD") & ";"

                    db.ExecuteSql(SQL, -1)
                Loop
            End If

            TALRORA11転2 = True

            Exit Function

        Catch ex As Exception
            Throw New Exception("TALRORA11転2 " & ex.Message, ex)

        Finally
            ' Releases the reader on both the success and the rethrow paths.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

    End Function

End Class
