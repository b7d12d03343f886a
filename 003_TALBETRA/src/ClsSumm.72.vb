' Tallies JISY07001 rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and writes the sums into one
' JB05000 row through the single routine JB51集3. It first builds the shared gchkkey, then reads
' the qualifying rows through db.ExecuteSql2. The DIV column of each row decides which group of
' Decimal accumulators receives its values: DIV 0 and 4 rows feed the 病院 and 外来 groups, and DIV 1
' rows feed the 感染症 group. After the read loop, each group's total is derived from its finished
' parts, and one UPDATE keyed on gchkkey stores all thirty figures. Values are stored only if a
' JB05000 row with that CHKKEY already exists, because only an UPDATE is issued.
Partial Public Class ClsSumm

    ''' <summary>
    ''' JB51集3作成処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JB51集3() As Boolean

        ' The reader is declared outside the Try and starts as Nothing so the Finally block can
        ' tell whether ExecuteSql2 ever returned a reader. If the query call itself throws, dr
        ' stays Nothing and disposal is skipped.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' flg stays False until the whole read-and-update path finishes. Every failure is rethrown
        ' from the Catch, so the function either returns True or throws, and callers never receive
        ' False from the code shown.
        Dim flg As Boolean = False
        ' strsqlj_1 holds the SELECT over JISY07001 and strsqlj_2 the UPDATE of JB05000. Both are
        ' built by string concatenation, so each embedded value appears exactly as VB's string
        ' conversion of it produces.
        Dim strsqlj_1 As String
        Dim strsqlj_2 As String

        'H21/12/22
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00000"

        ' There are thirty Decimal accumulators, one for each JB05000 column the UPDATE writes;
        ' the part of each name before _JB51 is its target column, so JB0011_JB51 goes to JB0011.
        ' Because they are locals, they restart on every call, and repeated calls recompute from
        ' the table instead of adding to earlier results.
        Dim JB0011_JB51 As Decimal
        Dim JB0012_JB51 As Decimal
        Dim JB0013_JB51 As Decimal
        Dim JB0015_JB51 As Decimal
        Dim JB0016_JB51 As Decimal
        Dim JB0017_JB51 As Decimal
        Dim JB0018_JB51 As Decimal
        Dim JB0019_JB51 As Decimal
        Dim JB0020_JB51 As Decimal
        Dim JB0021_JB51 As Decimal
        Dim JB0022_JB51 As Decimal
        Dim JB0051_JB51 As Decimal
        Dim JB0052_JB51 As Decimal
        Dim JB0053_JB51 As Decimal
        Dim JB0055_JB51 As Decimal
        Dim JB0056_JB51 As Decimal
        Dim JB0057_JB51 As Decimal
        Dim JB0058_JB51 As Decimal
        Dim JB0059_JB51 As Decimal
        Dim JB0060_JB51 As Decimal
        Dim JB0061_JB51 As Decimal
        Dim JB0062_JB51 As Decimal
        Dim JB0063_JB51 As Decimal
        Dim JB0131_JB51 As Decimal
        Dim JB0132_JB51 As Decimal
        Dim JB0133_JB51 As Decimal
        Dim JB0135_JB51 As Decimal
        Dim JB0136_JB51 As Decimal
        Dim JB0137_JB51 As Decimal
        Dim JB0141_JB51 As Decimal

        ' Every accumulator begins at 0, the same as the Decimal default. That 0 is what the
        ' UPDATE writes for any column no row contributed to, as long as at least one row was
        ' read.
        JB0011_JB51 = 0
        JB0012_JB51 = 0
        JB0013_JB51 = 0
        JB0015_JB51 = 0
        JB0016_JB51 = 0
        JB0017_JB51 = 0
        JB0018_JB51 = 0
        JB0019_JB51 = 0
        JB0020_JB51 = 0
        JB0021_JB51 = 0
        JB0022_JB51 = 0
        JB0051_JB51 = 0
        JB0052_JB51 = 0
        JB0053_JB51 = 0
        JB0055_JB51 = 0
        JB0056_JB51 = 0
        JB0057_JB51 = 0
        JB0058_JB51 = 0
        JB0059_JB51 = 0
        JB0060_JB51 = 0
        JB0061_JB51 = 0
        JB0062_JB51 = 0
        JB0063_JB51 = 0
        JB0131_JB51 = 0
        JB0132_JB51 = 0
        JB0133_JB51 = 0
        JB0135_JB51 = 0
        JB0136_JB51 = 0
        JB0137_JB51 = 0
        JB0141_JB51 = 0

        'JB51集3作成処理 
        strsqlj_1 = "Select"
        ' The query selects every column because the loop reads many fields by name (DIV and the
        ' J1... and J2... slot columns). Renaming a table column breaks the matching dr("...")
        ' lookup at run time, not at compile time.
        strsqlj_1 = strsqlj_1 & " tb1.*"
        strsqlj_1 = strsqlj_1 & " From JISY07001 As tb1"
        ' The year filter embeds gﾈﾝﾄﾞ inside quotes through VB's default string conversion,
        ' separately from the "yyyy" formatting applied when gchkkey is built.
        strsqlj_1 = strsqlj_1 & " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' TCD is compared as a number, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in unquoted and without the
        ' two-digit padding used in gchkkey. A value of 5 appears here as 5 but in the key as 05.
        strsqlj_1 = strsqlj_1 & "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' BETWEEN is inclusive, so HCD 1 and HCD 299 are both tallied. HCD 0, and anything from
        ' 300 up, is left out of every group.
        strsqlj_1 = strsqlj_1 & "   And tb1.HCD Between 1 And 299"
        ' Only DIV 0, 1 and 4 reach the loop; 00, 01 and 04 are numeric literals equal to 0, 1 and
        ' 4. The loop has a branch for each of these three values, so no fetched row is ignored
        ' because of its DIV.
        strsqlj_1 = strsqlj_1 & "   And (tb1.DIV = 00 Or tb1.DIV = 01 Or tb1.DIV = 04)"
        ' This correlated subquery keeps a JISY07001 row only when its TCD/HCD pair has a 報告マスタ
        ' entry with J_ADD = 1. If there is no entry, the subquery yields NULL, the comparison is
        ' not true and the row is dropped. If the pair had several entries, the scalar subquery
        ' would return more than one row, the statement would fail and the Catch would rethrow.
        strsqlj_1 = strsqlj_1 & "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        ' The accumulators are plain sums, so ordering by HCD does not change which values are
        ' added or their totals.
        strsqlj_1 = strsqlj_1 & " Order By tb1.HCD"
        strsqlj_1 = strsqlj_1 & ";"

        ' Everything from the query to the UPDATE is in one Try. A failure at any step (the query,
        ' a field lookup, a conversion during addition, or the UPDATE) skips the remaining steps
        ' and is rethrown with the routine name in front.
        Try
            ' The code reads dr.HasRows straight away, so it relies on ExecuteSql2 returning an
            ' open OdbcDataReader for the SELECT rather than Nothing.
            dr = db.ExecuteSql2(strsqlj_1)
            ' When no row qualifies, both the tally and the UPDATE are skipped. The existing
            ' JB05000 figures then stay as they were instead of being overwritten with zeros, and
            ' flg still becomes True below.
            If dr.HasRows Then
                ' Each pass reads one qualifying row and adds its fields into the accumulators.
                ' Nothing is written until the loop ends, so an exception in the middle of the
                ' loop leaves JB05000 untouched.
                While dr.Read = True
                    ' Fields come back as Object, so this test and every addition below are
                    ' late-bound, and Or evaluates both sides. DIV 0 and 4 rows pass this test and
                    ' the identical test further down, so they feed both the 病院 and 外来 tallies;
                    ' DIV 1 rows skip both.
                    If dr("DIV") = 0 Or dr("DIV") = 4 Then
                        '病院集計１－７欄
                        JB0012_JB51 = JB0012_JB51 + dr("J1021")
                        '病院集計　１１－１５欄
                        JB0013_JB51 = JB0013_JB51 + dr("J1031")
                        '病院集計　０１欄
                        Select Case dr("J100401")
                            ' Each of the fifteen slots pairs a code column J1004nn with a value
                            ' column J1041nn that has the same nn, and the code picks the
                            ' accumulator for the value. For example, J100401 = "03" with J104101
                            ' = 12 adds 12 to JB0017. A code that matches no Case, such as "08",
                            ' falls through End Select, and its value is counted nowhere.
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104101")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104101")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104101")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104101")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104101")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104101")
                            ' Five codes share one accumulator: a slot coded "07", "15", "18",
                            ' "23" or "34" adds its value to JB0022. Codes "01" to "06" each have
                            ' their own column. Changing the mapping means editing all fifteen
                            ' slot blocks, which repeat the same Case list.
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104101")
                        End Select
                        '病院集計　０２欄
                        Select Case dr("J100402")
                            ' This applies the slot 01 mapping to the J100402/J104102 pair. A row
                            ' can carry the same code in several slots, and each matching slot
                            ' adds its own value; "01" in slots 01 and 02 with values 4 and 6 adds
                            ' 10 to JB0015.
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104102")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104102")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104102")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104102")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104102")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104102")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104102")
                        End Select
                        '病院集計　０３欄
                        Select Case dr("J100403")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104103")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104103")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104103")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104103")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104103")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104103")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104103")
                        End Select
                        '病院集計　０４欄
                        Select Case dr("J100404")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104104")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104104")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104104")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104104")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104104")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104104")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104104")
                        End Select
                        '病院集計　０５欄
                        Select Case dr("J100405")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104105")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104105")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104105")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104105")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104105")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104105")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104105")
                        End Select
                        '病院集計　０６欄
                        Select Case dr("J100406")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104106")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104106")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104106")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104106")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104106")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104106")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104106")
                        End Select
                        '病院集計　０７欄
                        Select Case dr("J100407")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104107")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104107")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104107")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104107")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104107")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104107")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104107")
                        End Select
                        '病院集計　０８欄
                        Select Case dr("J100408")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104108")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104108")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104108")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104108")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104108")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104108")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104108")
                        End Select
                        '病院集計　０９欄
                        Select Case dr("J100409")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104109")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104109")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104109")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104109")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104109")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104109")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104109")
                        End Select
                        '病院集計　１０欄
                        Select Case dr("J100410")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104110")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104110")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104110")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104110")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104110")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104110")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104110")
                        End Select
                        '病院集計　１１欄
                        Select Case dr("J100411")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104111")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104111")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104111")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104111")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104111")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104111")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104111")
                        End Select
                        '病院集計　１２欄
                        Select Case dr("J100412")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104112")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104112")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104112")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104112")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104112")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104112")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104112")
                        End Select
                        '病院集計　１３欄
                        Select Case dr("J100413") 'V6.0.1(1_31) H14.12.25 (1.oct)
                            ' The thirteenth slot repeats the same Case list, so any change to the
                            ' code-to-column mapping has to be made here in step with the other
                            ' fourteen slots.
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104113")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104113")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104113")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104113")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104113")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104113")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104113")
                        End Select
                        '病院集計　１４欄
                        Select Case dr("J100414")
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104114")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104114")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104114")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104114")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104114")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104114")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104114")
                        End Select
                        '病院集計　１５欄
                        Select Case dr("J100415")
                            ' This is the last of the fifteen 病院 slots. After it, J1215 is added
                            ' straight into JB0021 with no code check, and JB0021 is left out of
                            ' the JB0011 total computed after the loop.
                            Case "01"
                                JB0015_JB51 = JB0015_JB51 + dr("J104115")
                            Case "02"
                                JB0016_JB51 = JB0016_JB51 + dr("J104115")
                            Case "03"
                                JB0017_JB51 = JB0017_JB51 + dr("J104115")
                            Case "04"
                                JB0018_JB51 = JB0018_JB51 + dr("J104115")
                            Case "05"
                                JB0019_JB51 = JB0019_JB51 + dr("J104115")
                            Case "06"
                                JB0020_JB51 = JB0020_JB51 + dr("J104115")
                            Case "07", "15", "18", "23", "34"
                                JB0022_JB51 = JB0022_JB51 + dr("J104115")
                        End Select
                        '病院集計　２１欄
                        JB0021_JB51 = JB0021_JB51 + dr("J1215")
                    End If
                    ' This is the same DIV test as the block above, so DIV 0 and 4 rows also
                    ' contribute their J2... fields here. This block uses its own code list ("16",
                    ' "17", "18" and "30" to "34"), and no two codes share an accumulator.
                    If dr("DIV") = 0 Or dr("DIV") = 4 Then      'H22/04/30
                        '外来集計　１～３欄
                        JB0052_JB51 = JB0052_JB51 + dr("J2021")
                        ' J2021 and J2031 are added here for every DIV 0 or 4 row. The DIV 1 block
                        ' below reads the same two fields into JB0132 and JB0133 instead, so each
                        ' row's J2021 lands in either JB0052 or JB0132, never both.
                        JB0053_JB51 = JB0053_JB51 + dr("J2031")
                        '外来集計　０１欄
                        Select Case dr("J200401")
                            ' These slots read the J2004nn code columns, not the J1004nn ones, so
                            ' a "18" here has no tie to the "18" that feeds JB0022 above. One row
                            ' can feed both blocks.
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204101")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204101")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204101")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204101")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204101")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204101")
                            Case "33"
                                ' The mapping skips JB0061: "33" goes to JB0062, and JB0061
                                ' receives only J2215 after the slot blocks. For example, J200401
                                ' = "33" with J204101 = 4 adds 4 to JB0062, not to JB0061.
                                JB0062_JB51 = JB0062_JB51 + dr("J204101")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204101")
                        End Select
                        '外来集計　０２欄
                        Select Case dr("J200402")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204102")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204102")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204102")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204102")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204102")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204102")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204102")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204102")
                        End Select
                        '外来集計　０３欄
                        Select Case dr("J200403")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204103")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204103")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204103")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204103")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204103")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204103")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204103")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204103")
                        End Select
                        '外来集計　０４欄
                        Select Case dr("J200404")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204104")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204104")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204104")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204104")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204104")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204104")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204104")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204104")
                        End Select
                        '外来集計　０５欄
                        Select Case dr("J200405")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204105")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204105")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204105")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204105")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204105")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204105")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204105")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204105")
                        End Select
                        '外来集計　０６欄
                        Select Case dr("J200406")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204106")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204106")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204106")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204106")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204106")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204106")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204106")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204106")
                        End Select
                        '外来集計　０７欄
                        Select Case dr("J200407")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204107")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204107")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204107")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204107")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204107")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204107")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204107")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204107")
                        End Select
                        '外来集計　０８欄
                        Select Case dr("J200408")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204108")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204108")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204108")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204108")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204108")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204108")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204108")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204108")
                        End Select
                        '外来集計　０９欄
                        Select Case dr("J200409")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204109")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204109")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204109")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204109")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204109")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204109")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204109")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204109")
                        End Select
                        '外来集計　１０欄
                        Select Case dr("J200410")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204110")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204110")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204110")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204110")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204110")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204110")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204110")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204110")
                        End Select
                        '外来集計　１１欄
                        Select Case dr("J200411")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204111")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204111")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204111")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204111")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204111")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204111")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204111")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204111")
                        End Select
                        '外来集計　１２欄
                        Select Case dr("J200412")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204112")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204112")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204112")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204112")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204112")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204112")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204112")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204112")
                        End Select
                        '外来集計　１３欄
                        Select Case dr("J200413")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204113")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204113")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204113")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204113")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204113")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204113")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204113")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204113")
                        End Select
                        '外来集計　１４欄
                        Select Case dr("J200414")
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204114")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204114")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204114")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204114")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204114")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204114")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204114")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204114")
                        End Select
                        '外来集計　１５欄
                        Select Case dr("J200415")
                            ' This is the last 外来 slot. Right after it, J2215 goes directly into
                            ' JB0061, which, like JB0021, is left out of its group's total.
                            Case "16"
                                JB0055_JB51 = JB0055_JB51 + dr("J204115")
                            Case "17"
                                JB0056_JB51 = JB0056_JB51 + dr("J204115")
                            Case "18"
                                JB0057_JB51 = JB0057_JB51 + dr("J204115")
                            Case "30"
                                JB0058_JB51 = JB0058_JB51 + dr("J204115")
                            Case "31"
                                JB0059_JB51 = JB0059_JB51 + dr("J204115")
                            Case "32"
                                JB0060_JB51 = JB0060_JB51 + dr("J204115")
                            Case "33"
                                JB0062_JB51 = JB0062_JB51 + dr("J204115")
                            Case "34"
                                JB0063_JB51 = JB0063_JB51 + dr("J204115")
                        End Select
                        '外来集計　２１欄
                        JB0061_JB51 = JB0061_JB51 + dr("J2215")
                        '-----------------------------------
                        'Ｈ20診療所年次ﾌﾛｰ No.3 
                        '           追加　2008.11.11
                        'JB0131-JB0141　記入
                    End If
                    ' DIV 1 rows are counted only here. They use the same J2 fields as the 外来
                    ' block, but only slots 01 to 09 and only codes "16", "17" and "18". Other
                    ' codes, and any values in slots 10 to 15, are not counted; a DIV 1 row with
                    ' J200410 = "16" and J204110 = 5 adds nothing.
                    If dr("DIV") = 1 Then   'H22/04/30
                        '感染症　１～３欄
                        JB0132_JB51 = JB0132_JB51 + dr("J2021")
                        ' JB0132 and JB0133 take J2021 and J2031 from DIV 1 rows only, in the same
                        ' way that JB0052 and JB0053 take them from DIV 0 and 4 rows.
                        JB0133_JB51 = JB0133_JB51 + dr("J2031")
                        '感染症　０１欄
                        Select Case dr("J200401")
                            ' Codes "16", "17" and "18" map to JB0135, JB0136 and JB0137, in the
                            ' same order as JB0055 to JB0057 in the 外来 block.
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204101")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204101")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204101")
                        End Select
                        '感染症　０２欄
                        Select Case dr("J200402")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204102")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204102")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204102")
                        End Select
                        '感染症　０３欄
                        Select Case dr("J200403")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204103")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204103")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204103")
                        End Select
                        '感染症　０４欄
                        Select Case dr("J200404")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204104")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204104")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204104")
                        End Select
                        '感染症　０５欄
                        Select Case dr("J200405")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204105")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204105")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204105")
                        End Select
                        '感染症　０６欄
                        Select Case dr("J200406")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204106")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204106")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204106")
                        End Select
                        '感染症　０７欄
                        Select Case dr("J200407")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204107")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204107")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204107")
                        End Select
                        '感染症　０８欄
                        Select Case dr("J200408")
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204108")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204108")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204108")
                        End Select
                        '感染症　０９欄
                        Select Case dr("J200409")
                            ' This is the ninth and last slot read for DIV 1. J2215 is then added
                            ' into JB0141, which stays outside the JB0131 total.
                            Case "16"
                                JB0135_JB51 = JB0135_JB51 + dr("J204109")
                            Case "17"
                                JB0136_JB51 = JB0136_JB51 + dr("J204109")
                            Case "18"
                                JB0137_JB51 = JB0137_JB51 + dr("J204109")
                        End Select
                        '感染症　２１欄
                        JB0141_JB51 = JB0141_JB51 + dr("J2215")
                    End If

                End While
                '病院集計　合計 = 1-7欄計 + 11-15欄計 + 各欄計
                JB0011_JB51 = JB0012_JB51 + JB0013_JB51 + JB0015_JB51 + JB0016_JB51 + JB0017_JB51 + JB0018_JB51 + JB0019_JB51 + JB0020_JB51 _
                   + JB0022_JB51
                '外来集計　合計 = 1-3欄計 + 各欄計
                JB0051_JB51 = JB0052_JB51 + JB0053_JB51 + JB0055_JB51 + JB0056_JB51 + JB0057_JB51 + JB0058_JB51 + JB0059_JB51 + JB0060_JB51 + JB0062_JB51 _
                  + JB0063_JB51
                '感染症　合計 = 1－3欄計 + 各欄計
                JB0131_JB51 = JB0132_JB51 + JB0133_JB51 + JB0135_JB51 + JB0136_JB51 + JB0137_JB51
                'Update処理 JB05000行 

                '---------------------------------------------------------------------------
                '****************************************************************************
                strsqlj_2 = "Update JB05000 Set"
                ' The three totals are computed once, after the loop, from the finished parts, and
                ' the SET list then writes every accumulator. For example, JB0012 = 10, JB0013 =
                ' 5, JB0016 = 3, JB0022 = 4 and JB0021 = 7 give JB0011 = 10 + 5 + 3 + 4 = 22;
                ' JB0021 is not included.
                strsqlj_2 = strsqlj_2 & " JB0011 =" & JB0011_JB51
                strsqlj_2 = strsqlj_2 & ",JB0012 =" & JB0012_JB51
                strsqlj_2 = strsqlj_2 & ",JB0013 =" & JB0013_JB51
                strsqlj_2 = strsqlj_2 & ",JB0015 =" & JB0015_JB51
                strsqlj_2 = strsqlj_2 & ",JB0016 =" & JB0016_JB51
                strsqlj_2 = strsqlj_2 & ",JB0017 =" & JB0017_JB51
                strsqlj_2 = strsqlj_2 & ",JB0018 =" & JB0018_JB51
                strsqlj_2 = strsqlj_2 & ",JB0019 =" & JB0019_JB51
                strsqlj_2 = strsqlj_2 & ",JB0020 =" & JB0020_JB51
                ' JB0021 is written to its own column, but the total computed after the loop does
                ' not include it in JB0011.
                strsqlj_2 = strsqlj_2 & ",JB0021 =" & JB0021_JB51
                strsqlj_2 = strsqlj_2 & ",JB0022 =" & JB0022_JB51
                ' JB0051 adds JB0052, JB0053, JB0055 to JB0060, JB0062 and JB0063, and skips
                ' JB0061. For example, JB0052 = 6, JB0053 = 2 and JB0058 = 4 give JB0051 = 12,
                ' even when JB0061 is 9.
                strsqlj_2 = strsqlj_2 & ",JB0051 =" & JB0051_JB51
                strsqlj_2 = strsqlj_2 & ",JB0052 =" & JB0052_JB51
                strsqlj_2 = strsqlj_2 & ",JB0053 =" & JB0053_JB51
                strsqlj_2 = strsqlj_2 & ",JB0055 =" & JB0055_JB51
                strsqlj_2 = strsqlj_2 & ",JB0056 =" & JB0056_JB51
                strsqlj_2 = strsqlj_2 & ",JB0057 =" & JB0057_JB51
                strsqlj_2 = strsqlj_2 & ",JB0058 =" & JB0058_JB51
                strsqlj_2 = strsqlj_2 & ",JB0059 =" & JB0059_JB51
                strsqlj_2 = strsqlj_2 & ",JB0060 =" & JB0060_JB51
                ' JB0061 holds only the summed J2215 values. It is written here but not counted in
                ' JB0051.
                strsqlj_2 = strsqlj_2 & ",JB0061 =" & JB0061_JB51
                strsqlj_2 = strsqlj_2 & ",JB0062 =" & JB0062_JB51
                strsqlj_2 = strsqlj_2 & ",JB0063 =" & JB0063_JB51
                ' JB0131 is JB0132 + JB0133 + JB0135 + JB0136 + JB0137. For example, 3 + 1 + 2 + 0
                ' + 0 gives 6, and JB0141 is excluded.
                strsqlj_2 = strsqlj_2 & ",JB0131 =" & JB0131_JB51
                strsqlj_2 = strsqlj_2 & ",JB0132 =" & JB0132_JB51
                strsqlj_2 = strsqlj_2 & ",JB0133 =" & JB0133_JB51
                strsqlj_2 = strsqlj_2 & ",JB0135 =" & JB0135_JB51
                strsqlj_2 = strsqlj_2 & ",JB0136 =" & JB0136_JB51
                strsqlj_2 = strsqlj_2 & ",JB0137 =" & JB0137_JB51
                ' Each SET item after the first starts with its own comma, so a column added to
                ' the list keeps that leading-comma form and must go before the WHERE clause
                ' appended next.
                strsqlj_2 = strsqlj_2 & ",JB0141 =" & JB0141_JB51
                ' gchkkey was built at the start from gﾈﾝﾄﾞ formatted "yyyy", then "000000", then
                ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, then "00000". With a four-digit year and a
                ' number of 5, it reads year + "000000" + "05" + "00000", 17 characters in all.
                ' Only the JB05000 row whose CHKKEY equals that text is changed; if none matches,
                ' the UPDATE changes nothing. gchkkey keeps this value after the function returns.
                strsqlj_2 = strsqlj_2 & " Where CHKKEY ='" & gchkkey & "'"
                strsqlj_2 = strsqlj_2 & ";"
                ' The UPDATE runs once per call, after the loop, so JB05000 is written at most
                ' once. It runs while dr is still open; the reader is disposed only in Finally.
                db.ExecuteSql(strsqlj_2)
            End If

            ' This line is reached both when the UPDATE ran and when the query returned no rows,
            ' so True does not show that any figures were written.
            flg = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message gets "JB51集3 " in
            ' front so a caller can tell which tally step failed. Because the function exits by
            ' throwing, no Boolean is returned on this path.
            Throw New Exception("JB51集3 " + ex.Message, ex)
        Finally
            ' The Finally block runs on success and on failure. The Nothing check covers a throw
            ' from ExecuteSql2 before dr was assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' The value returned here is always True, because every failure leaves through the Throw
        ' in the Catch.
        Return flg

    End Function

End Class
