' Sums survey rows from JISY07031 for one year and prefecture into fifteen groups, each chosen by
' an exact pair of J0020 and J0019 values, then writes each group's column sums, a per-group 合計
' and a 総計 row into fixed columns of JB05001 and JB050012. JB52集B works in three steps that must
' run in this order: one SELECT read through an OdbcDataReader, a pass over the rows that adds
' values into local Decimal accumulators, and one batch of two UPDATE statements keyed on gchkkey.
' Within a group, seven code/value column pairs are routed by whether the code is "18" or "16",
' while J2021, J2031 and J2215 are added directly. The method reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gdiv
' and db, which are not declared in the method, and assigns gchkkey, which keeps its value after
' the call returns.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    '2段目
    'JB052集B()    ２．医師調べ　　　行数：  9行目  ～ 行数： 21行目
    '経過措置医師・歯科医師・薬剤師調査票　内科（１）－３（修正後）
    'JB052集Ｂ １．医　師（第２段）　（２）院内感染対策加算の状況

    Public Function JB52集B() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader; if the query call itself throws, there is nothing to dispose.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False until the query, the loop and the updates have all finished; because the
        ' Catch block rethrows, the method either returns True or raises an exception.
        Dim rtn As Boolean = False
        ' Holds the single SELECT whose rows feed the accumulation loop.
        Dim strSQL As String
        ' Holds two UPDATE statements joined by semicolons, sent together in one ExecuteSql call
        ' at the end.
        Dim strSQL1 As String

        '集計値
        Dim JB052集B_1_00_合計 As Decimal = 0
        ' Accumulators follow the pattern JB052集B_<J0020>_<J0019 as two digits>_<column>; for
        ' example, the _2_05_ set collects rows with J0020 = 2 and J0019 = 5. Each one starts at
        ' zero, so a group that matches no row is still written back as zeros.
        Dim JB052集B_1_00_J2021 As Decimal = 0
        ' J2031 is summed straight from the column of the same name, exactly like J2021.
        Dim JB052集B_1_00_J2031 As Decimal = 0
        ' 区分18 and 区分16 are not source columns: they collect whichever of the seven J20410x values
        ' has the code "18" or "16" in its paired J20040x column.
        Dim JB052集B_1_00_区分18 As Decimal = 0
        Dim JB052集B_1_00_区分16 As Decimal = 0
        ' 予備1, 予備2 and 予備3 are never increased anywhere in this method, so they add zero to every
        ' 合計 and are written back as 0.
        Dim JB052集B_1_00_予備1 As Decimal = 0
        Dim JB052集B_1_00_予備2 As Decimal = 0
        ' Sum of J2215 for the group; unlike the other summed columns, it is left out of the
        ' group's 合計 computed after the loop.
        Dim JB052集B_1_00_J2215 As Decimal = 0
        Dim JB052集B_1_00_予備3 As Decimal = 0
        ' Group for J0020 = 2 and J0019 = 0; the same nine-field layout repeats for every one of
        ' the fifteen groups.
        Dim JB052集B_2_00_合計 As Decimal = 0
        Dim JB052集B_2_00_J2021 As Decimal = 0
        Dim JB052集B_2_00_J2031 As Decimal = 0
        Dim JB052集B_2_00_区分18 As Decimal = 0
        Dim JB052集B_2_00_区分16 As Decimal = 0
        Dim JB052集B_2_00_予備1 As Decimal = 0
        Dim JB052集B_2_00_予備2 As Decimal = 0
        Dim JB052集B_2_00_J2215 As Decimal = 0
        Dim JB052集B_2_00_予備3 As Decimal = 0
        ' The 2_03, 2_05 and 2_08 sets match J0020 = 2 with J0019 equal to 3, 5 and 8
        ' respectively.
        Dim JB052集B_2_03_合計 As Decimal = 0
        Dim JB052集B_2_03_J2021 As Decimal = 0
        Dim JB052集B_2_03_J2031 As Decimal = 0
        Dim JB052集B_2_03_区分18 As Decimal = 0
        Dim JB052集B_2_03_区分16 As Decimal = 0
        Dim JB052集B_2_03_予備1 As Decimal = 0
        Dim JB052集B_2_03_予備2 As Decimal = 0
        Dim JB052集B_2_03_J2215 As Decimal = 0
        Dim JB052集B_2_03_予備3 As Decimal = 0
        Dim JB052集B_2_05_合計 As Decimal = 0
        Dim JB052集B_2_05_J2021 As Decimal = 0
        Dim JB052集B_2_05_J2031 As Decimal = 0
        Dim JB052集B_2_05_区分18 As Decimal = 0
        Dim JB052集B_2_05_区分16 As Decimal = 0
        Dim JB052集B_2_05_予備1 As Decimal = 0
        Dim JB052集B_2_05_予備2 As Decimal = 0
        Dim JB052集B_2_05_J2215 As Decimal = 0
        Dim JB052集B_2_05_予備3 As Decimal = 0
        Dim JB052集B_2_08_合計 As Decimal = 0
        Dim JB052集B_2_08_J2021 As Decimal = 0
        Dim JB052集B_2_08_J2031 As Decimal = 0
        Dim JB052集B_2_08_区分18 As Decimal = 0
        Dim JB052集B_2_08_区分16 As Decimal = 0
        Dim JB052集B_2_08_予備1 As Decimal = 0
        Dim JB052集B_2_08_予備2 As Decimal = 0
        Dim JB052集B_2_08_J2215 As Decimal = 0
        Dim JB052集B_2_08_予備3 As Decimal = 0
        ' With J0020 = 3, ten J0019 values are grouped (0, 3, 5, 8, 10, 13, 15, 18, 20, 23),
        ' against four for J0020 = 2 and one for J0020 = 1.
        Dim JB052集B_3_00_合計 As Decimal = 0
        Dim JB052集B_3_00_J2021 As Decimal = 0
        Dim JB052集B_3_00_J2031 As Decimal = 0
        Dim JB052集B_3_00_区分18 As Decimal = 0
        Dim JB052集B_3_00_区分16 As Decimal = 0
        Dim JB052集B_3_00_予備1 As Decimal = 0
        Dim JB052集B_3_00_予備2 As Decimal = 0
        Dim JB052集B_3_00_J2215 As Decimal = 0
        Dim JB052集B_3_00_予備3 As Decimal = 0
        Dim JB052集B_3_03_合計 As Decimal = 0
        Dim JB052集B_3_03_J2021 As Decimal = 0
        Dim JB052集B_3_03_J2031 As Decimal = 0
        Dim JB052集B_3_03_区分18 As Decimal = 0
        Dim JB052集B_3_03_区分16 As Decimal = 0
        Dim JB052集B_3_03_予備1 As Decimal = 0
        Dim JB052集B_3_03_予備2 As Decimal = 0
        Dim JB052集B_3_03_J2215 As Decimal = 0
        Dim JB052集B_3_03_予備3 As Decimal = 0
        Dim JB052集B_3_05_合計 As Decimal = 0
        Dim JB052集B_3_05_J2021 As Decimal = 0
        Dim JB052集B_3_05_J2031 As Decimal = 0
        Dim JB052集B_3_05_区分18 As Decimal = 0
        Dim JB052集B_3_05_区分16 As Decimal = 0
        Dim JB052集B_3_05_予備1 As Decimal = 0
        Dim JB052集B_3_05_予備2 As Decimal = 0
        Dim JB052集B_3_05_J2215 As Decimal = 0
        Dim JB052集B_3_05_予備3 As Decimal = 0
        Dim JB052集B_3_08_合計 As Decimal = 0
        Dim JB052集B_3_08_J2021 As Decimal = 0
        Dim JB052集B_3_08_J2031 As Decimal = 0
        Dim JB052集B_3_08_区分18 As Decimal = 0
        Dim JB052集B_3_08_区分16 As Decimal = 0
        Dim JB052集B_3_08_予備1 As Decimal = 0
        Dim JB052集B_3_08_予備2 As Decimal = 0
        Dim JB052集B_3_08_J2215 As Decimal = 0
        Dim JB052集B_3_08_予備3 As Decimal = 0
        ' The digits after J0020 are J0019 padded to two places, so _3_10_ matches J0019 = 10, not
        ' a pair made of 1 and 0.
        Dim JB052集B_3_10_合計 As Decimal = 0
        Dim JB052集B_3_10_J2021 As Decimal = 0
        Dim JB052集B_3_10_J2031 As Decimal = 0
        Dim JB052集B_3_10_区分18 As Decimal = 0
        Dim JB052集B_3_10_区分16 As Decimal = 0
        Dim JB052集B_3_10_予備1 As Decimal = 0
        Dim JB052集B_3_10_予備2 As Decimal = 0
        Dim JB052集B_3_10_J2215 As Decimal = 0
        Dim JB052集B_3_10_予備3 As Decimal = 0
        Dim JB052集B_3_13_合計 As Decimal = 0
        Dim JB052集B_3_13_J2021 As Decimal = 0
        Dim JB052集B_3_13_J2031 As Decimal = 0
        Dim JB052集B_3_13_区分18 As Decimal = 0
        Dim JB052集B_3_13_区分16 As Decimal = 0
        Dim JB052集B_3_13_予備1 As Decimal = 0
        Dim JB052集B_3_13_予備2 As Decimal = 0
        Dim JB052集B_3_13_J2215 As Decimal = 0
        Dim JB052集B_3_13_予備3 As Decimal = 0
        Dim JB052集B_3_15_合計 As Decimal = 0
        Dim JB052集B_3_15_J2021 As Decimal = 0
        Dim JB052集B_3_15_J2031 As Decimal = 0
        Dim JB052集B_3_15_区分18 As Decimal = 0
        Dim JB052集B_3_15_区分16 As Decimal = 0
        Dim JB052集B_3_15_予備1 As Decimal = 0
        Dim JB052集B_3_15_予備2 As Decimal = 0
        Dim JB052集B_3_15_J2215 As Decimal = 0
        Dim JB052集B_3_15_予備3 As Decimal = 0
        Dim JB052集B_3_18_合計 As Decimal = 0
        Dim JB052集B_3_18_J2021 As Decimal = 0
        Dim JB052集B_3_18_J2031 As Decimal = 0
        Dim JB052集B_3_18_区分18 As Decimal = 0
        Dim JB052集B_3_18_区分16 As Decimal = 0
        Dim JB052集B_3_18_予備1 As Decimal = 0
        Dim JB052集B_3_18_予備2 As Decimal = 0
        Dim JB052集B_3_18_J2215 As Decimal = 0
        Dim JB052集B_3_18_予備3 As Decimal = 0
        Dim JB052集B_3_20_合計 As Decimal = 0
        Dim JB052集B_3_20_J2021 As Decimal = 0
        Dim JB052集B_3_20_J2031 As Decimal = 0
        Dim JB052集B_3_20_区分18 As Decimal = 0
        Dim JB052集B_3_20_区分16 As Decimal = 0
        Dim JB052集B_3_20_予備1 As Decimal = 0
        Dim JB052集B_3_20_予備2 As Decimal = 0
        Dim JB052集B_3_20_J2215 As Decimal = 0
        Dim JB052集B_3_20_予備3 As Decimal = 0
        Dim JB052集B_3_23_合計 As Decimal = 0
        Dim JB052集B_3_23_J2021 As Decimal = 0
        Dim JB052集B_3_23_J2031 As Decimal = 0
        Dim JB052集B_3_23_区分18 As Decimal = 0
        Dim JB052集B_3_23_区分16 As Decimal = 0
        Dim JB052集B_3_23_予備1 As Decimal = 0
        Dim JB052集B_3_23_予備2 As Decimal = 0
        Dim JB052集B_3_23_J2215 As Decimal = 0
        Dim JB052集B_3_23_予備3 As Decimal = 0
        ' 総計 fields are not touched in the loop; after it, each is filled as the sum of the same
        ' column over all fifteen groups.
        Dim JB052集B_総計_合計 As Decimal = 0
        Dim JB052集B_総計_J2021 As Decimal = 0
        Dim JB052集B_総計_J2031 As Decimal = 0
        Dim JB052集B_総計_区分18 As Decimal = 0
        Dim JB052集B_総計_区分16 As Decimal = 0
        Dim JB052集B_総計_予備1 As Decimal = 0
        Dim JB052集B_総計_予備2 As Decimal = 0
        Dim JB052集B_総計_J2215 As Decimal = 0
        Dim JB052集B_総計_予備3 As Decimal = 0

        '日計表検索キー（病院情報　\ 前年度に持ち越す　\ ：　唯一のキー）
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  "000" & gdiv.ToString("d2")

        '構文ここから

        'SELECT
        strSQL = "Select"
        ' All columns are selected because the loop reads, by name, the two grouping fields, the
        ' seven code columns, the seven value columns, and J2021, J2031 and J2215.
        strSQL &= " tb1.*"
        ' The alias tb1 lets the subquery on 報告マスタ refer to the current row's TCD and HCD.
        strSQL &= " From JISY07031 As tb1"

        'WHERE(年度・都道府県＆番号・行数）
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' gﾈﾝﾄﾞ goes in quoted and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ unquoted, each through its default string
        ' conversion, whereas the check key built above uses the formatted forms ToString("yyyy")
        ' and ToString("d2") of the same values.
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' BETWEEN includes both ends, so rows with HCD 300 and HCD 887 are read along with
        ' everything in between.
        strSQL &= "   And tb1.HCD Between 300 And 887"                        '行数
        ' The row filter is fixed at DIV 01 and does not use gdiv; gdiv only decides, through
        ' gchkkey, which JB05001 and JB050012 row receives the results.
        strSQL &= "   And tb1.DIV = 01"

        'WHERE（項目選択「①調査客体の選定」）
        strSQL &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"

        ' The 報告マスタ subquery above keeps a row only when J_ADD for the same TCD and HCD is 1;
        ' where no master row matches, the subquery yields NULL, the comparison is not true and
        ' the row is left out. Row order does not change any result, because every accumulator is
        ' a plain sum.
        strSQL &= " Order By tb1.HCD" '医師国看病院分用
        ' The trailing semicolon ends the only statement in strSQL.
        strSQL &= ";"


        ' The query, the loop and the updates all sit in one Try, so a failure at any of these
        ' points is rethrown with the method name prefixed.
        Try

            ' The returned reader stays open through the whole loop and is released only in
            ' Finally.
            dr = db.ExecuteSql2(strSQL)


            ' With no matching rows, the loop and both UPDATE statements are skipped, so JB05001
            ' and JB050012 keep whatever values they already held, and the method still returns
            ' True.
            If dr.HasRows Then

                ' Each row is checked against all fifteen group tests in turn; they are separate
                ' If blocks rather than ElseIf, yet a row still lands in at most one group,
                ' because each test names one exact J0020 and J0019 pair.
                While dr.Read

                    ' Group 1/00, written to JB1031 to JB1040. VB's And evaluates both comparisons
                    ' on every test, and dr(...) returns Object, so the comparisons are resolved
                    ' at run time. A row whose pair is none of the fifteen, for example J0020 = 2
                    ' with J0019 = 4, is read but added nowhere.
                    If dr("J0020") = 1 And dr("J0019") = 0 Then
                        ' J2021 and J2031 are added for every row in the group, whatever the seven
                        ' code columns hold.
                        JB052集B_1_00_J2021 += dr("J2021")
                        JB052集B_1_00_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            ' The seven Select Case blocks pair J200401..J200407 with
                            ' J204101..J204107 by their last two digits: the code column picks the
                            ' bucket and the value column supplies the amount. A code other than
                            ' "18" or "16" drops that slot's value without any error.
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204101")
                            ' Worked example: codes "18", "16", "18" with values 3, 2 and 4 in
                            ' slots 1 to 3, and other codes in slots 4 to 7, add 3 + 4 = 7 to 区分18
                            ' and 2 to 区分16.
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            ' Slot 2 is routed the same way; because each slot is tested on its
                            ' own, one row can add to 区分18 from some slots and to 区分16 from
                            ' others.
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            ' Slots 4 to 7 read code columns J200404 to J200407 and value columns
                            ' J204104 to J204107; the two suffixes must stay in step whenever a
                            ' block is edited.
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            ' Slot 7 is the last one; a row contributes to 区分18 and 区分16 only
                            ' through these seven pairs.
                            Case "18"
                                JB052集B_1_00_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_1_00_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_1_00_J2215 += dr("J2215")
                    End If

                    ' Group 2/00, written to JB1041 to JB1050; its body matches group 1/00 with
                    ' every accumulator renamed to _2_00_, so any change to slot routing has to be
                    ' repeated in all fifteen blocks.
                    If dr("J0020") = 2 And dr("J0019") = 0 Then
                        ' These J2021 and J2031 sums end up in JB1042 and JB1043.
                        JB052集B_2_00_J2021 += dr("J2021")
                        JB052集B_2_00_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            ' Same seven-slot routing as group 1/00, feeding JB1045 (区分18) and
                            ' JB1046 (区分16).
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_2_00_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_2_00_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_2_00_J2215 += dr("J2215")
                    End If

                    ' Group 2/03, written to JB1051 to JB1060.
                    If dr("J0020") = 2 And dr("J0019") = 3 Then
                        ' Feeds JB1052 and JB1053.
                        JB052集B_2_03_J2021 += dr("J2021")
                        JB052集B_2_03_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            ' Slot routing for 2/03 feeds JB1055 and JB1056.
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_2_03_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_2_03_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_2_03_J2215 += dr("J2215")
                    End If

                    ' Group 2/05, written to JB1061 to JB1070.
                    If dr("J0020") = 2 And dr("J0019") = 5 Then
                        ' Feeds JB1062 and JB1063.
                        JB052集B_2_05_J2021 += dr("J2021")
                        JB052集B_2_05_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            ' Slot routing for 2/05 feeds JB1065 and JB1066.
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_2_05_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_2_05_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_2_05_J2215 += dr("J2215")
                    End If

                    ' Group 2/08, the last J0020 = 2 group, written to JB1071 to JB1080.
                    If dr("J0020") = 2 And dr("J0019") = 8 Then
                        ' Feeds JB1072 and JB1073.
                        JB052集B_2_08_J2021 += dr("J2021")
                        JB052集B_2_08_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_2_08_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_2_08_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_2_08_J2215 += dr("J2215")
                    End If

                    ' Group 3/00, written to JB1081 to JB1090.
                    If dr("J0020") = 3 And dr("J0019") = 0 Then
                        ' Feeds JB1082 and JB1083.
                        JB052集B_3_00_J2021 += dr("J2021")
                        JB052集B_3_00_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_00_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_00_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_00_J2215 += dr("J2215")
                    End If

                    ' Group 3/03, written to JB1091 to JB1100.
                    If dr("J0020") = 3 And dr("J0019") = 3 Then
                        JB052集B_3_03_J2021 += dr("J2021")
                        JB052集B_3_03_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_03_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_03_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_03_J2215 += dr("J2215")
                    End If

                    ' Group 3/05, written to JB1101 to JB1110; it is the last group stored in
                    ' JB05001.
                    If dr("J0020") = 3 And dr("J0019") = 5 Then
                        JB052集B_3_05_J2021 += dr("J2021")
                        JB052集B_3_05_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_05_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_05_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_05_J2215 += dr("J2215")
                    End If

                    ' Group 3/08, the first group stored in JB050012, at JB1111 to JB1120.
                    If dr("J0020") = 3 And dr("J0019") = 8 Then
                        ' Feeds JB1112 and JB1113 of JB050012.
                        JB052集B_3_08_J2021 += dr("J2021")
                        JB052集B_3_08_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_08_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_08_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_08_J2215 += dr("J2215")
                    End If

                    ' Group 3/10, written to JB1121 to JB1130 of JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 10 Then
                        JB052集B_3_10_J2021 += dr("J2021")
                        JB052集B_3_10_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_10_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_10_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_10_J2215 += dr("J2215")
                    End If

                    ' Group 3/13, written to JB1131 to JB1140 of JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 13 Then
                        JB052集B_3_13_J2021 += dr("J2021")
                        JB052集B_3_13_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_13_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_13_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_13_J2215 += dr("J2215")
                    End If

                    ' Group 3/15, written to JB1141 to JB1150 of JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 15 Then
                        JB052集B_3_15_J2021 += dr("J2021")
                        JB052集B_3_15_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_15_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_15_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_15_J2215 += dr("J2215")
                    End If

                    ' Group 3/18, written to JB1151 to JB1160 of JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 18 Then
                        JB052集B_3_18_J2021 += dr("J2021")
                        JB052集B_3_18_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_18_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_18_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_18_J2215 += dr("J2215")
                    End If

                    ' Group 3/20, written to JB1161 to JB1170 of JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 20 Then
                        JB052集B_3_20_J2021 += dr("J2021")
                        JB052集B_3_20_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            Case "18"
                                JB052集B_3_20_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_20_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_20_J2215 += dr("J2215")
                    End If

                    ' Group 3/23, the last test, written to JB1171 to JB1180 of JB050012.
                    If dr("J0020") = 3 And dr("J0019") = 23 Then
                        JB052集B_3_23_J2021 += dr("J2021")
                        JB052集B_3_23_J2031 += dr("J2031")

                        '(2)院内感染対策加算の状況
                        '感染防止対策加算１
                        Select Case dr("J200401")
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204101")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204101")
                        End Select

                        '感染防止対策加算２
                        Select Case dr("J200402")
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204102")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204102")
                        End Select

                        '感染防止対策加算３
                        Select Case dr("J200403")
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204103")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204103")
                        End Select

                        '感染防止対策加算４（１）
                        Select Case dr("J200404")
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204104")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204104")
                        End Select

                        '感染防止対策加算４（２）
                        Select Case dr("J200405")
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204105")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204105")
                        End Select

                        '感染防止対策加算４（３）
                        Select Case dr("J200406")
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204106")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204106")
                        End Select

                        '感染防止対策加算４（４）
                        Select Case dr("J200407")
                            ' Slot 7 of the final group; after this the reader moves to the next
                            ' row, or the loop ends once Read returns False.
                            Case "18"
                                JB052集B_3_23_区分18 += dr("J204107")
                            Case "16"
                                JB052集B_3_23_区分16 += dr("J204107")
                        End Select

                        'その他の精神病床（％）
                        JB052集B_3_23_J2215 += dr("J2215")
                    End If

                End While

                '計算
                JB052集B_1_00_合計 = JB052集B_1_00_J2021 + JB052集B_1_00_J2031 + JB052集B_1_00_区分18 + JB052集B_1_00_区分16 + JB052集B_1_00_予備1 + JB052集B_1_00_予備2 + JB052集B_1_00_予備3
                ' Each group's 合計 is J2021 + J2031 + 区分18 + 区分16 + the three 予備 fields; J2215 is
                ' left out. For a group with J2021 10, J2031 5, 区分18 7, 区分16 2 and J2215 4, 合計 is
                ' 24, not 28. These lines must run after the loop, since they read the finished
                ' accumulators.
                JB052集B_2_00_合計 = JB052集B_2_00_J2021 + JB052集B_2_00_J2031 + JB052集B_2_00_区分18 + JB052集B_2_00_区分16 + JB052集B_2_00_予備1 + JB052集B_2_00_予備2 + JB052集B_2_00_予備3
                JB052集B_2_03_合計 = JB052集B_2_03_J2021 + JB052集B_2_03_J2031 + JB052集B_2_03_区分18 + JB052集B_2_03_区分16 + JB052集B_2_03_予備1 + JB052集B_2_03_予備2 + JB052集B_2_03_予備3
                JB052集B_2_05_合計 = JB052集B_2_05_J2021 + JB052集B_2_05_J2031 + JB052集B_2_05_区分18 + JB052集B_2_05_区分16 + JB052集B_2_05_予備1 + JB052集B_2_05_予備2 + JB052集B_2_05_予備3
                JB052集B_2_08_合計 = JB052集B_2_08_J2021 + JB052集B_2_08_J2031 + JB052集B_2_08_区分18 + JB052集B_2_08_区分16 + JB052集B_2_08_予備1 + JB052集B_2_08_予備2 + JB052集B_2_08_予備3
                JB052集B_3_00_合計 = JB052集B_3_00_J2021 + JB052集B_3_00_J2031 + JB052集B_3_00_区分18 + JB052集B_3_00_区分16 + JB052集B_3_00_予備1 + JB052集B_3_00_予備2 + JB052集B_3_00_予備3
                JB052集B_3_03_合計 = JB052集B_3_03_J2021 + JB052集B_3_03_J2031 + JB052集B_3_03_区分18 + JB052集B_3_03_区分16 + JB052集B_3_03_予備1 + JB052集B_3_03_予備2 + JB052集B_3_03_予備3
                JB052集B_3_05_合計 = JB052集B_3_05_J2021 + JB052集B_3_05_J2031 + JB052集B_3_05_区分18 + JB052集B_3_05_区分16 + JB052集B_3_05_予備1 + JB052集B_3_05_予備2 + JB052集B_3_05_予備3
                JB052集B_3_08_合計 = JB052集B_3_08_J2021 + JB052集B_3_08_J2031 + JB052集B_3_08_区分18 + JB052集B_3_08_区分16 + JB052集B_3_08_予備1 + JB052集B_3_08_予備2 + JB052集B_3_08_予備3
                JB052集B_3_10_合計 = JB052集B_3_10_J2021 + JB052集B_3_10_J2031 + JB052集B_3_10_区分18 + JB052集B_3_10_区分16 + JB052集B_3_10_予備1 + JB052集B_3_10_予備2 + JB052集B_3_10_予備3
                JB052集B_3_13_合計 = JB052集B_3_13_J2021 + JB052集B_3_13_J2031 + JB052集B_3_13_区分18 + JB052集B_3_13_区分16 + JB052集B_3_13_予備1 + JB052集B_3_13_予備2 + JB052集B_3_13_予備3
                JB052集B_3_15_合計 = JB052集B_3_15_J2021 + JB052集B_3_15_J2031 + JB052集B_3_15_区分18 + JB052集B_3_15_区分16 + JB052集B_3_15_予備1 + JB052集B_3_15_予備2 + JB052集B_3_15_予備3
                JB052集B_3_18_合計 = JB052集B_3_18_J2021 + JB052集B_3_18_J2031 + JB052集B_3_18_区分18 + JB052集B_3_18_区分16 + JB052集B_3_18_予備1 + JB052集B_3_18_予備2 + JB052集B_3_18_予備3
                JB052集B_3_20_合計 = JB052集B_3_20_J2021 + JB052集B_3_20_J2031 + JB052集B_3_20_区分18 + JB052集B_3_20_区分16 + JB052集B_3_20_予備1 + JB052集B_3_20_予備2 + JB052集B_3_20_予備3
                ' Group 3/23 is the last per-group 合計; the 総計 lines below depend on all fifteen
                ' being set first.
                JB052集B_3_23_合計 = JB052集B_3_23_J2021 + JB052集B_3_23_J2031 + JB052集B_3_23_区分18 + JB052集B_3_23_区分16 + JB052集B_3_23_予備1 + JB052集B_3_23_予備2 + JB052集B_3_23_予備3
                ' 総計_合計 adds the fifteen group 合計 values, so it equals the sum of 総計_J2021,
                ' 総計_J2031, 総計_区分18, 総計_区分16 and the three 総計 予備 fields, and like them it leaves
                ' out J2215.
                JB052集B_総計_合計 = JB052集B_1_00_合計 + JB052集B_2_00_合計 + JB052集B_2_03_合計 + JB052集B_2_05_合計 + JB052集B_2_08_合計 + JB052集B_3_00_合計 + JB052集B_3_03_合計 + JB052集B_3_05_合計 + JB052集B_3_08_合計 + JB052集B_3_10_合計 + JB052集B_3_13_合計 + JB052集B_3_15_合計 + JB052集B_3_18_合計 + JB052集B_3_20_合計 + JB052集B_3_23_合計
                ' Each remaining 総計 line sums one column over the fifteen groups, listed in the
                ' same order the loop tests them.
                JB052集B_総計_J2021 = JB052集B_1_00_J2021 + JB052集B_2_00_J2021 + JB052集B_2_03_J2021 + JB052集B_2_05_J2021 + JB052集B_2_08_J2021 + JB052集B_3_00_J2021 + JB052集B_3_03_J2021 + JB052集B_3_05_J2021 + JB052集B_3_08_J2021 + JB052集B_3_10_J2021 + JB052集B_3_13_J2021 + JB052集B_3_15_J2021 + JB052集B_3_18_J2021 + JB052集B_3_20_J2021 + JB052集B_3_23_J2021
                JB052集B_総計_J2031 = JB052集B_1_00_J2031 + JB052集B_2_00_J2031 + JB052集B_2_03_J2031 + JB052集B_2_05_J2031 + JB052集B_2_08_J2031 + JB052集B_3_00_J2031 + JB052集B_3_03_J2031 + JB052集B_3_05_J2031 + JB052集B_3_08_J2031 + JB052集B_3_10_J2031 + JB052集B_3_13_J2031 + JB052集B_3_15_J2031 + JB052集B_3_18_J2031 + JB052集B_3_20_J2031 + JB052集B_3_23_J2031
                JB052集B_総計_区分18 = JB052集B_1_00_区分18 + JB052集B_2_00_区分18 + JB052集B_2_03_区分18 + JB052集B_2_05_区分18 + JB052集B_2_08_区分18 + JB052集B_3_00_区分18 + JB052集B_3_03_区分18 + JB052集B_3_05_区分18 + JB052集B_3_08_区分18 + JB052集B_3_10_区分18 + JB052集B_3_13_区分18 + JB052集B_3_15_区分18 + JB052集B_3_18_区分18 + JB052集B_3_20_区分18 + JB052集B_3_23_区分18
                JB052集B_総計_区分16 = JB052集B_1_00_区分16 + JB052集B_2_00_区分16 + JB052集B_2_03_区分16 + JB052集B_2_05_区分16 + JB052集B_2_08_区分16 + JB052集B_3_00_区分16 + JB052集B_3_03_区分16 + JB052集B_3_05_区分16 + JB052集B_3_08_区分16 + JB052集B_3_10_区分16 + JB052集B_3_13_区分16 + JB052集B_3_15_区分16 + JB052集B_3_18_区分16 + JB052集B_3_20_区分16 + JB052集B_3_23_区分16
                JB052集B_総計_予備1 = JB052集B_1_00_予備1 + JB052集B_2_00_予備1 + JB052集B_2_03_予備1 + JB052集B_2_05_予備1 + JB052集B_2_08_予備1 + JB052集B_3_00_予備1 + JB052集B_3_03_予備1 + JB052集B_3_05_予備1 + JB052集B_3_08_予備1 + JB052集B_3_10_予備1 + JB052集B_3_13_予備1 + JB052集B_3_15_予備1 + JB052集B_3_18_予備1 + JB052集B_3_20_予備1 + JB052集B_3_23_予備1
                JB052集B_総計_予備2 = JB052集B_1_00_予備2 + JB052集B_2_00_予備2 + JB052集B_2_03_予備2 + JB052集B_2_05_予備2 + JB052集B_2_08_予備2 + JB052集B_3_00_予備2 + JB052集B_3_03_予備2 + JB052集B_3_05_予備2 + JB052集B_3_08_予備2 + JB052集B_3_10_予備2 + JB052集B_3_13_予備2 + JB052集B_3_15_予備2 + JB052集B_3_18_予備2 + JB052集B_3_20_予備2 + JB052集B_3_23_予備2
                ' 総計_J2215 is filled like the other columns even though no 合計 includes J2215.
                JB052集B_総計_J2215 = JB052集B_1_00_J2215 + JB052集B_2_00_J2215 + JB052集B_2_03_J2215 + JB052集B_2_05_J2215 + JB052集B_2_08_J2215 + JB052集B_3_00_J2215 + JB052集B_3_03_J2215 + JB052集B_3_05_J2215 + JB052集B_3_08_J2215 + JB052集B_3_10_J2215 + JB052集B_3_13_J2215 + JB052集B_3_15_J2215 + JB052集B_3_18_J2215 + JB052集B_3_20_J2215 + JB052集B_3_23_J2215
                ' 総計_予備3 stays zero, like 総計_予備1 and 総計_予備2, because no group 予備 field is ever
                ' increased.
                JB052集B_総計_予備3 = JB052集B_1_00_予備3 + JB052集B_2_00_予備3 + JB052集B_2_03_予備3 + JB052集B_2_05_予備3 + JB052集B_2_08_予備3 + JB052集B_3_00_予備3 + JB052集B_3_03_予備3 + JB052集B_3_05_予備3 + JB052集B_3_08_予備3 + JB052集B_3_10_予備3 + JB052集B_3_13_予備3 + JB052集B_3_15_予備3 + JB052集B_3_18_予備3 + JB052集B_3_20_予備3 + JB052集B_3_23_予備3

                '更新    ----------------------------------------------------------------------

                strSQL1 = "Update JB05001 Set"
                ' Each group owns a block of ten columns: base + 1 is 合計, + 2 J2021, + 3 J2031, +
                ' 5 区分18, + 6 区分16, + 7 予備1, + 8 予備2, + 9 J2215 and + 10 予備3. The + 4 column
                ' (JB1034, JB1044 and so on) is never set here. Group 1/00 uses base JB1030.
                strSQL1 &= " JB1031 =" & JB052集B_1_00_合計
                ' The Decimal values are appended through their default string conversion, with no
                ' quotes, as numeric literals.
                strSQL1 &= ",JB1032 =" & JB052集B_1_00_J2021
                strSQL1 &= ",JB1033 =" & JB052集B_1_00_J2031
                ' 区分18 comes before 区分16 in the column order, at + 5 and + 6.
                strSQL1 &= ",JB1035 =" & JB052集B_1_00_区分18
                strSQL1 &= ",JB1036 =" & JB052集B_1_00_区分16
                strSQL1 &= ",JB1037 =" & JB052集B_1_00_予備1
                strSQL1 &= ",JB1038 =" & JB052集B_1_00_予備2
                ' J2215 goes in the + 9 column, between 予備2 and 予備3, not next to J2021 and J2031.
                strSQL1 &= ",JB1039 =" & JB052集B_1_00_J2215
                strSQL1 &= ",JB1040 =" & JB052集B_1_00_予備3
                ' Group 2/00 starts at JB1041; each following group moves the ten-column block up
                ' by ten.
                strSQL1 &= ",JB1041 =" & JB052集B_2_00_合計
                strSQL1 &= ",JB1042 =" & JB052集B_2_00_J2021
                strSQL1 &= ",JB1043 =" & JB052集B_2_00_J2031
                strSQL1 &= ",JB1045 =" & JB052集B_2_00_区分18
                strSQL1 &= ",JB1046 =" & JB052集B_2_00_区分16
                strSQL1 &= ",JB1047 =" & JB052集B_2_00_予備1
                strSQL1 &= ",JB1048 =" & JB052集B_2_00_予備2
                strSQL1 &= ",JB1049 =" & JB052集B_2_00_J2215
                strSQL1 &= ",JB1050 =" & JB052集B_2_00_予備3
                ' Group 2/03 occupies JB1051 to JB1060.
                strSQL1 &= ",JB1051 =" & JB052集B_2_03_合計
                strSQL1 &= ",JB1052 =" & JB052集B_2_03_J2021
                strSQL1 &= ",JB1053 =" & JB052集B_2_03_J2031
                strSQL1 &= ",JB1055 =" & JB052集B_2_03_区分18
                strSQL1 &= ",JB1056 =" & JB052集B_2_03_区分16
                strSQL1 &= ",JB1057 =" & JB052集B_2_03_予備1
                strSQL1 &= ",JB1058 =" & JB052集B_2_03_予備2
                strSQL1 &= ",JB1059 =" & JB052集B_2_03_J2215
                strSQL1 &= ",JB1060 =" & JB052集B_2_03_予備3
                ' Group 2/05 occupies JB1061 to JB1070.
                strSQL1 &= ",JB1061 =" & JB052集B_2_05_合計
                strSQL1 &= ",JB1062 =" & JB052集B_2_05_J2021
                strSQL1 &= ",JB1063 =" & JB052集B_2_05_J2031
                strSQL1 &= ",JB1065 =" & JB052集B_2_05_区分18
                strSQL1 &= ",JB1066 =" & JB052集B_2_05_区分16
                strSQL1 &= ",JB1067 =" & JB052集B_2_05_予備1
                strSQL1 &= ",JB1068 =" & JB052集B_2_05_予備2
                strSQL1 &= ",JB1069 =" & JB052集B_2_05_J2215
                strSQL1 &= ",JB1070 =" & JB052集B_2_05_予備3
                ' Group 2/08 occupies JB1071 to JB1080.
                strSQL1 &= ",JB1071 =" & JB052集B_2_08_合計
                strSQL1 &= ",JB1072 =" & JB052集B_2_08_J2021
                strSQL1 &= ",JB1073 =" & JB052集B_2_08_J2031
                strSQL1 &= ",JB1075 =" & JB052集B_2_08_区分18
                strSQL1 &= ",JB1076 =" & JB052集B_2_08_区分16
                strSQL1 &= ",JB1077 =" & JB052集B_2_08_予備1
                strSQL1 &= ",JB1078 =" & JB052集B_2_08_予備2
                strSQL1 &= ",JB1079 =" & JB052集B_2_08_J2215
                strSQL1 &= ",JB1080 =" & JB052集B_2_08_予備3
                ' Group 3/00 occupies JB1081 to JB1090.
                strSQL1 &= ",JB1081 =" & JB052集B_3_00_合計
                strSQL1 &= ",JB1082 =" & JB052集B_3_00_J2021
                strSQL1 &= ",JB1083 =" & JB052集B_3_00_J2031
                strSQL1 &= ",JB1085 =" & JB052集B_3_00_区分18
                strSQL1 &= ",JB1086 =" & JB052集B_3_00_区分16
                strSQL1 &= ",JB1087 =" & JB052集B_3_00_予備1
                strSQL1 &= ",JB1088 =" & JB052集B_3_00_予備2
                strSQL1 &= ",JB1089 =" & JB052集B_3_00_J2215
                strSQL1 &= ",JB1090 =" & JB052集B_3_00_予備3
                ' Group 3/03 occupies JB1091 to JB1100.
                strSQL1 &= ",JB1091 =" & JB052集B_3_03_合計
                strSQL1 &= ",JB1092 =" & JB052集B_3_03_J2021
                strSQL1 &= ",JB1093 =" & JB052集B_3_03_J2031
                strSQL1 &= ",JB1095 =" & JB052集B_3_03_区分18
                strSQL1 &= ",JB1096 =" & JB052集B_3_03_区分16
                strSQL1 &= ",JB1097 =" & JB052集B_3_03_予備1
                strSQL1 &= ",JB1098 =" & JB052集B_3_03_予備2
                strSQL1 &= ",JB1099 =" & JB052集B_3_03_J2215
                strSQL1 &= ",JB1100 =" & JB052集B_3_03_予備3
                ' Group 3/05 occupies JB1101 to JB1110, the last block in JB05001; the remaining
                ' groups continue in JB050012.
                strSQL1 &= ",JB1101 =" & JB052集B_3_05_合計
                strSQL1 &= ",JB1102 =" & JB052集B_3_05_J2021
                strSQL1 &= ",JB1103 =" & JB052集B_3_05_J2031
                strSQL1 &= ",JB1105 =" & JB052集B_3_05_区分18
                strSQL1 &= ",JB1106 =" & JB052集B_3_05_区分16
                strSQL1 &= ",JB1107 =" & JB052集B_3_05_予備1
                strSQL1 &= ",JB1108 =" & JB052集B_3_05_予備2
                strSQL1 &= ",JB1109 =" & JB052集B_3_05_J2215
                strSQL1 &= ",JB1110 =" & JB052集B_3_05_予備3

                ' gchkkey is the year in four digits + "000000" + the prefecture number in two
                ' digits + "000" + gdiv in two digits; with year 2020, prefecture 13 and gdiv 1 it
                ' is "20200000001300001", 17 characters, inserted as a quoted literal. If no row
                ' has this key, the UPDATE changes nothing and raises no error.
                strSQL1 &= " Where CHKKEY ='" & gchkkey & "'"
                ' This semicolon separates the first UPDATE from the second, because both are sent
                ' in the same string.
                strSQL1 &= ";"

                ' The second statement targets JB050012, not JB05001, and continues the column
                ' numbering at JB1111 with group 3/08.
                strSQL1 &= "Update JB050012 Set"
                ' Group 3/08 occupies JB1111 to JB1120, with the same ten-column layout as in
                ' JB05001.
                strSQL1 &= " JB1111 =" & JB052集B_3_08_合計
                strSQL1 &= ",JB1112 =" & JB052集B_3_08_J2021
                strSQL1 &= ",JB1113 =" & JB052集B_3_08_J2031
                strSQL1 &= ",JB1115 =" & JB052集B_3_08_区分18
                strSQL1 &= ",JB1116 =" & JB052集B_3_08_区分16
                strSQL1 &= ",JB1117 =" & JB052集B_3_08_予備1
                strSQL1 &= ",JB1118 =" & JB052集B_3_08_予備2
                strSQL1 &= ",JB1119 =" & JB052集B_3_08_J2215
                strSQL1 &= ",JB1120 =" & JB052集B_3_08_予備3
                ' Group 3/10 occupies JB1121 to JB1130.
                strSQL1 &= ",JB1121 =" & JB052集B_3_10_合計
                strSQL1 &= ",JB1122 =" & JB052集B_3_10_J2021
                strSQL1 &= ",JB1123 =" & JB052集B_3_10_J2031
                strSQL1 &= ",JB1125 =" & JB052集B_3_10_区分18
                strSQL1 &= ",JB1126 =" & JB052集B_3_10_区分16
                strSQL1 &= ",JB1127 =" & JB052集B_3_10_予備1
                strSQL1 &= ",JB1128 =" & JB052集B_3_10_予備2
                strSQL1 &= ",JB1129 =" & JB052集B_3_10_J2215
                strSQL1 &= ",JB1130 =" & JB052集B_3_10_予備3
                ' Group 3/13 occupies JB1131 to JB1140.
                strSQL1 &= ",JB1131 =" & JB052集B_3_13_合計
                strSQL1 &= ",JB1132 =" & JB052集B_3_13_J2021
                strSQL1 &= ",JB1133 =" & JB052集B_3_13_J2031
                strSQL1 &= ",JB1135 =" & JB052集B_3_13_区分18
                strSQL1 &= ",JB1136 =" & JB052集B_3_13_区分16
                strSQL1 &= ",JB1137 =" & JB052集B_3_13_予備1
                strSQL1 &= ",JB1138 =" & JB052集B_3_13_予備2
                strSQL1 &= ",JB1139 =" & JB052集B_3_13_J2215
                strSQL1 &= ",JB1140 =" & JB052集B_3_13_予備3
                ' Group 3/15 occupies JB1141 to JB1150.
                strSQL1 &= ",JB1141 =" & JB052集B_3_15_合計
                strSQL1 &= ",JB1142 =" & JB052集B_3_15_J2021
                strSQL1 &= ",JB1143 =" & JB052集B_3_15_J2031
                strSQL1 &= ",JB1145 =" & JB052集B_3_15_区分18
                strSQL1 &= ",JB1146 =" & JB052集B_3_15_区分16
                strSQL1 &= ",JB1147 =" & JB052集B_3_15_予備1
                strSQL1 &= ",JB1148 =" & JB052集B_3_15_予備2
                strSQL1 &= ",JB1149 =" & JB052集B_3_15_J2215
                strSQL1 &= ",JB1150 =" & JB052集B_3_15_予備3
                ' Group 3/18 occupies JB1151 to JB1160.
                strSQL1 &= ",JB1151 =" & JB052集B_3_18_合計
                strSQL1 &= ",JB1152 =" & JB052集B_3_18_J2021
                strSQL1 &= ",JB1153 =" & JB052集B_3_18_J2031
                strSQL1 &= ",JB1155 =" & JB052集B_3_18_区分18
                strSQL1 &= ",JB1156 =" & JB052集B_3_18_区分16
                strSQL1 &= ",JB1157 =" & JB052集B_3_18_予備1
                strSQL1 &= ",JB1158 =" & JB052集B_3_18_予備2
                strSQL1 &= ",JB1159 =" & JB052集B_3_18_J2215
                strSQL1 &= ",JB1160 =" & JB052集B_3_18_予備3
                ' Group 3/20 occupies JB1161 to JB1170.
                strSQL1 &= ",JB1161 =" & JB052集B_3_20_合計
                strSQL1 &= ",JB1162 =" & JB052集B_3_20_J2021
                strSQL1 &= ",JB1163 =" & JB052集B_3_20_J2031
                strSQL1 &= ",JB1165 =" & JB052集B_3_20_区分18
                strSQL1 &= ",JB1166 =" & JB052集B_3_20_区分16
                strSQL1 &= ",JB1167 =" & JB052集B_3_20_予備1
                strSQL1 &= ",JB1168 =" & JB052集B_3_20_予備2
                strSQL1 &= ",JB1169 =" & JB052集B_3_20_J2215
                strSQL1 &= ",JB1170 =" & JB052集B_3_20_予備3
                ' Group 3/23 occupies JB1171 to JB1180.
                strSQL1 &= ",JB1171 =" & JB052集B_3_23_合計
                strSQL1 &= ",JB1172 =" & JB052集B_3_23_J2021
                strSQL1 &= ",JB1173 =" & JB052集B_3_23_J2031
                strSQL1 &= ",JB1175 =" & JB052集B_3_23_区分18
                strSQL1 &= ",JB1176 =" & JB052集B_3_23_区分16
                strSQL1 &= ",JB1177 =" & JB052集B_3_23_予備1
                strSQL1 &= ",JB1178 =" & JB052集B_3_23_予備2
                strSQL1 &= ",JB1179 =" & JB052集B_3_23_J2215
                strSQL1 &= ",JB1180 =" & JB052集B_3_23_予備3
                ' The 総計 block jumps to JB1281 to JB1290; this method does not write JB1181 to
                ' JB1280. It keeps the same ten-column layout, so JB1284 is left unset.
                strSQL1 &= ",JB1281 =" & JB052集B_総計_合計
                strSQL1 &= ",JB1282 =" & JB052集B_総計_J2021
                strSQL1 &= ",JB1283 =" & JB052集B_総計_J2031
                strSQL1 &= ",JB1285 =" & JB052集B_総計_区分18
                strSQL1 &= ",JB1286 =" & JB052集B_総計_区分16
                strSQL1 &= ",JB1287 =" & JB052集B_総計_予備1
                strSQL1 &= ",JB1288 =" & JB052集B_総計_予備2
                strSQL1 &= ",JB1289 =" & JB052集B_総計_J2215
                strSQL1 &= ",JB1290 =" & JB052集B_総計_予備3

                ' Uses the same gchkkey as the first statement, so both tables are updated for the
                ' same year, prefecture and division.
                strSQL1 &= " Where CHKKEY ='" & gchkkey & "'"
                strSQL1 &= ";"

                ' Both UPDATEs go out in a single call, and its return value is not examined, so a
                ' key that matches no row is not reported here.
                db.ExecuteSql(strSQL1)

            End If

            ' Reached both after the updates and when the query returned no rows.
            rtn = True

        Catch ex As Exception

            ' Wraps any failure with the method name as a prefix and keeps the original exception
            ' as InnerException; because of this rethrow, the initial False in rtn is never
            ' returned.
            Throw New Exception("JB52集B " & ex.Message, ex)

        Finally

            ' Disposes the reader whether the method succeeded or threw; dr is still Nothing if
            ' ExecuteSql2 failed before returning.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try


        ' At this point rtn is always True, because every failing path leaves through the Throw
        ' above.
        Return rtn

    End Function

End Class
