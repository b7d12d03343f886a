' Copies summed figures from the TUKI-dated tables GETUC0, GETUC02, GETUC03, GETUC04 and GETUC05
' into the NENDO-keyed tables JISNC12 and JISNC13, one block of target columns per method. Each
' method builds one grouped SELECT that sums a fixed list of source columns per TCD and HCD over a
' twelve-month window derived from gﾈﾝﾄﾞ. It then walks the reader and issues one UPDATE per
' group, keyed by NENDO, TCD and HCD. All six read the shared members gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ and db, which must be set before any call. No method reads a JISNC table and
' the target column sets do not overlap, so the six can run in any order.
Option Explicit On

Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class ClsTenki

    ''' <summary>
    ''' Sums seven GETUC04 columns per insurer and writes them to JISNC12 J4014–J4018, J4040 and
    ''' J4041. When it returns, it returns True; every failure is rethrown, so the caller never sees
    ''' False.
    ''' </summary>
    Public Function TALRORA12転4(ByVal g選択 As Integer) As Boolean
        Dim selectrs As OdbcDataReader = Nothing
        Dim myReturn1 As Boolean = False
        Dim SQLstr2 As String
        SQLstr2 = "select "
        SQLstr2 &= " TCD   as tb1_TCD"
        SQLstr2 &= ",HCD   as tb1_HCD"
        ' Each sum is aliased as tb1_ plus its source column name, and the UPDATE loop reads it
        ' back by that alias, so the alias, not the column position, ties a sum to its target.
        SQLstr2 &= ", sum(G0C432) as tb1_G0C432"
        SQLstr2 &= ", sum(G0C433) as tb1_G0C433"
        SQLstr2 &= ", sum(G0C434) as tb1_G0C434"
        SQLstr2 &= ", sum(G0C435) as tb1_G0C435"
        SQLstr2 &= ", sum(G0C436) as tb1_G0C436"
        SQLstr2 &= ", sum(G0C595) as tb1_G0C595"
        SQLstr2 &= ", sum(G0C596) as tb1_G0C596"

        SQLstr2 &= " from GETUC04 as tb1 "


        ' TCD must equal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. g選択 is spliced in as a literal so the database picks the
        ' branch: 0 keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps insurers whose 保険者マスタ row has SEL = 1,
        ' and any other value keeps nothing. An insurer with no master row yields a null subquery
        ' and is dropped under 1. The window spans twelve months for both HCD ranges: 001–299 take
        ' gﾈﾝﾄﾞ plus 5 to plus 16 months, 300–887 take plus 4 to plus 15. HCD outside 1–887 never
        ' matches.
        SQLstr2 &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        ' Because TCD is fixed by the filter, grouping gives one row per HCD; with g選択 = 0 there
        ' is at most one row.
        SQLstr2 &= " group by tcd, hcd;"
        Try
            ' The DateAdd results above become text in the current culture's date format, so the
            ' TUKI comparisons depend on the database accepting that form. For example, with gﾈﾝﾄﾞ
            ' on 1 April, HCD 120 reads TUKI from 1 September through 1 August of the next year,
            ' while HCD 350 reads 1 August through 1 July.
            selectrs = db.ExecuteSql2(SQLstr2, -1)

            ' With no matching groups the loop is skipped and the method still returns True, the
            ' same as for a run that updated rows.
            If selectrs.HasRows = True Then
                Do Until selectrs.Read() = False
                    Dim SQLstr As String
                    ' One UPDATE per grouped row; each summed value is spliced in as its ToString
                    ' text.
                    SQLstr = "UPDATE JISNC12 SET "
                    SQLstr &= " J4014 =  " & selectrs("tb1_G0C432").ToString
                    SQLstr &= ",J4015 =  " & selectrs("tb1_G0C433").ToString
                    SQLstr &= ",J4016 =  " & selectrs("tb1_G0C434").ToString
                    SQLstr &= ",J4017 =  " & selectrs("tb1_G0C435").ToString
                    SQLstr &= ",J4018 =  " & selectrs("tb1_G0C436").ToString
                    SQLstr &= ",J4040 =  " & selectrs("tb1_G0C595").ToString
                    SQLstr &= ",J4041 =  " & selectrs("tb1_G0C596").ToString
                    ' Only an existing JISNC12 row for gﾈﾝﾄﾞ and this TCD and HCD is changed.
                    ' Nothing is inserted, so if no such row exists the UPDATE touches no row and
                    ' this is not reported.
                    SQLstr += (" where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & selectrs("tb1_TCD") & " and HCD = " & selectrs("tb1_HCD") & ";")
                    ' Each statement runs on its own while the reader is still open; if a later
                    ' one throws, the UPDATEs already run are not undone by this method.
                    db.ExecuteSql(SQLstr, -1)

                Loop
            End If
            ' Reached only after the reader is exhausted and every UPDATE has run without
            ' throwing.
            myReturn1 = True
        Catch ex As Exception

            ' The method name in front of the message tells the caller which of the six steps
            ' failed; the original exception is kept as InnerException.
            Throw New Exception("TALRORA12転4 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure; selectrs is still Nothing if the query itself threw,
            ' so the check is needed.
            If selectrs IsNot Nothing Then selectrs.Dispose()
        End Try

        Return myReturn1

    End Function
    ''' <summary>
    ''' Sums eleven GETUC05 columns and writes them in one statement to three JISNC12 groups:
    ''' J6014–J6018 with J6040 and J6041, then J1040–J1042, then J7014. The filter, key and error
    ''' handling follow TALRORA12转4.
    ''' </summary>
    Public Function TALRORA12転5(ByVal g選択 As Integer) As Boolean
        Dim selectrs As OdbcDataReader = Nothing
        Dim myReturn1 As Boolean = False
        Dim SQLstr2 As String
        SQLstr2 = "select "
        SQLstr2 &= " TCD   as tb1_TCD"
        SQLstr2 &= ",HCD   as tb1_HCD"
        SQLstr2 &= ", sum(G0C573) as tb1_G0C573"
        SQLstr2 &= ", sum(G0C574) as tb1_G0C574"
        SQLstr2 &= ", sum(G0C575) as tb1_G0C575"
        SQLstr2 &= ", sum(G0C576) as tb1_G0C576"
        ' G0C578 is listed before G0C577: G0C578 feeds J6018 and G0C577 feeds J6040. Since pairing
        ' goes by alias, reordering these lines has no effect, but renaming an alias breaks the
        ' lookup below.
        SQLstr2 &= ", sum(G0C578) as tb1_G0C578"
        SQLstr2 &= ", sum(G0C577) as tb1_G0C577"
        SQLstr2 &= ", sum(G0C579) as tb1_G0C579"
        SQLstr2 &= ", sum(G0C562) as tb1_G0C562"
        SQLstr2 &= ", sum(G0C563) as tb1_G0C563"
        SQLstr2 &= ", sum(G0C564) as tb1_G0C564"
        SQLstr2 &= ", sum(G0C598) as tb1_G0C598"

        SQLstr2 &= " from GETUC05 as tb1 "


        ' Same insurer and month filter as TALRORA12転4. All six methods must keep this clause
        ' identical, or their tables will cover different insurers or months.
        SQLstr2 &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        SQLstr2 &= " group by tcd, hcd;"
        Try
            ' The reader is consumed to the end before Finally disposes it.
            selectrs = db.ExecuteSql2(SQLstr2, -1)

            If selectrs.HasRows = True Then
                Do Until selectrs.Read() = False
                    Dim SQLstr As String
                    SQLstr = "UPDATE JISNC12 SET "
                    SQLstr &= " J6014 =  " & selectrs("tb1_G0C573").ToString
                    SQLstr &= ",J6015 =  " & selectrs("tb1_G0C574").ToString
                    SQLstr &= ",J6016 =  " & selectrs("tb1_G0C575").ToString
                    SQLstr &= ",J6017 =  " & selectrs("tb1_G0C576").ToString
                    SQLstr &= ",J6018 =  " & selectrs("tb1_G0C578").ToString
                    SQLstr &= ",J6040 =  " & selectrs("tb1_G0C577").ToString
                    SQLstr &= ",J6041 =  " & selectrs("tb1_G0C579").ToString
                    ' J1040–J1042 take G0C562–G0C564 and J7014 takes G0C598. They share the
                    ' statement with the J6 group, so one UPDATE sets all eleven columns for the
                    ' insurer.
                    SQLstr &= ",J1040 =  " & selectrs("tb1_G0C562").ToString
                    SQLstr &= ",J1041 =  " & selectrs("tb1_G0C563").ToString
                    SQLstr &= ",J1042 =  " & selectrs("tb1_G0C564").ToString
                    SQLstr &= ",J7014 =  " & selectrs("tb1_G0C598").ToString
                    ' Same key rule as TALRORA12転4: an insurer with no JISNC12 row for this NENDO is
                    ' left out.
                    SQLstr += (" where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & selectrs("tb1_TCD") & " and HCD = " & selectrs("tb1_HCD") & ";")
                    db.ExecuteSql(SQLstr, -1)

                Loop
            End If
            myReturn1 = True
        Catch ex As Exception

            ' Rethrown with this method's name; the UPDATEs already run stay applied.
            Throw New Exception("TALRORA12転5 " & ex.Message, ex)

        Finally
            If selectrs IsNot Nothing Then selectrs.Dispose()
        End Try

        Return myReturn1

    End Function
    ''' <summary>
    ''' Sums eighteen GETUC0 columns into JISNC13 J1011–J1073, using the same filter, key and error
    ''' handling as the methods above.
    ''' </summary>
    Public Function TALRORA13転1(ByVal g選択 As Integer) As Boolean
        Dim selectrs As OdbcDataReader = Nothing
        Dim myReturn1 As Boolean = False
        Dim SQLstr2 As String
        SQLstr2 = "select "
        SQLstr2 &= " TCD   as tb1_TCD"
        SQLstr2 &= ",HCD   as tb1_HCD"
        SQLstr2 &= ", sum(G0C075) as tb1_G0C075"
        SQLstr2 &= ", sum(G0C076) as tb1_G0C076"
        SQLstr2 &= ", sum(G0C077) as tb1_G0C077"
        SQLstr2 &= ", sum(G0C078) as tb1_G0C078"
        SQLstr2 &= ", sum(G0C079) as tb1_G0C079"
        SQLstr2 &= ", sum(G0C080) as tb1_G0C080"
        SQLstr2 &= ", sum(G0C081) as tb1_G0C081"
        SQLstr2 &= ", sum(G0C082) as tb1_G0C082"
        SQLstr2 &= ", sum(G0C083) as tb1_G0C083"
        ' G0C084–G0C086 are not read, and neither are G0C090–G0C106; the selected columns fall
        ' into three runs of 9, 3 and 6.
        SQLstr2 &= ", sum(G0C087) as tb1_G0C087"
        SQLstr2 &= ", sum(G0C088) as tb1_G0C088"
        SQLstr2 &= ", sum(G0C089) as tb1_G0C089"
        SQLstr2 &= ", sum(G0C107) as tb1_G0C107"
        SQLstr2 &= ", sum(G0C108) as tb1_G0C108"
        SQLstr2 &= ", sum(G0C109) as tb1_G0C109"
        SQLstr2 &= ", sum(G0C110) as tb1_G0C110"
        SQLstr2 &= ", sum(G0C111) as tb1_G0C111"
        SQLstr2 &= ", sum(G0C112) as tb1_G0C112"

        SQLstr2 &= " from GETUC0 as tb1 "


        ' Same insurer and month filter as TALRORA12転4. Change it in all six methods together.
        SQLstr2 &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        SQLstr2 &= " group by tcd, hcd;"
        Try
            selectrs = db.ExecuteSql2(SQLstr2, -1)

            If selectrs.HasRows = True Then
                Do Until selectrs.Read() = False
                    Dim SQLstr As String
                    ' The targets come in six triplets (J1011–J1013, J1021–J1023, J1031–J1033,
                    ' J1051–J1053, J1061–J1063, J1071–J1073) with no J104x triplet. G0C083 feeds
                    ' J1033 and the next source, G0C087, feeds J1051.
                    SQLstr = "UPDATE JISNC13 SET "
                    SQLstr &= " J1011 =  " & selectrs("tb1_G0C075").ToString
                    SQLstr &= ",J1012 =  " & selectrs("tb1_G0C076").ToString
                    SQLstr &= ",J1013 =  " & selectrs("tb1_G0C077").ToString
                    SQLstr &= ",J1021 =  " & selectrs("tb1_G0C078").ToString
                    SQLstr &= ",J1022 =  " & selectrs("tb1_G0C079").ToString
                    SQLstr &= ",J1023 =  " & selectrs("tb1_G0C080").ToString
                    SQLstr &= ",J1031 =  " & selectrs("tb1_G0C081").ToString
                    SQLstr &= ",J1032 =  " & selectrs("tb1_G0C082").ToString
                    SQLstr &= ",J1033 =  " & selectrs("tb1_G0C083").ToString
                    SQLstr &= ",J1051 =  " & selectrs("tb1_G0C087").ToString
                    SQLstr &= ",J1052 =  " & selectrs("tb1_G0C088").ToString
                    SQLstr &= ",J1053 =  " & selectrs("tb1_G0C089").ToString
                    ' The last two triplets take G0C107–G0C112 in order, after the gap in source
                    ' numbering.
                    SQLstr &= ",J1061 =  " & selectrs("tb1_G0C107").ToString
                    SQLstr &= ",J1062 =  " & selectrs("tb1_G0C108").ToString
                    SQLstr &= ",J1063 =  " & selectrs("tb1_G0C109").ToString
                    SQLstr &= ",J1071 =  " & selectrs("tb1_G0C110").ToString
                    SQLstr &= ",J1072 =  " & selectrs("tb1_G0C111").ToString
                    SQLstr &= ",J1073 =  " & selectrs("tb1_G0C112").ToString
                    ' As elsewhere, only an existing JISNC13 row for gﾈﾝﾄﾞ and this insurer is
                    ' changed.
                    SQLstr += (" where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & selectrs("tb1_TCD") & " and HCD = " & selectrs("tb1_HCD") & ";")
                    db.ExecuteSql(SQLstr, -1)

                Loop
            End If
            myReturn1 = True
        Catch ex As Exception

            Throw New Exception("TALRORA13転1 " & ex.Message, ex)

        Finally
            If selectrs IsNot Nothing Then selectrs.Dispose()
        End Try

        Return myReturn1

    End Function
    ''' <summary>
    ''' Sums eighteen GETUC02 columns into JISNC13 J2011–J2073, in the same six-triplet layout as
    ''' TALRORA13転1.
    ''' </summary>
    Public Function TALRORA13転2(ByVal g選択 As Integer) As Boolean
        Dim selectrs As OdbcDataReader = Nothing
        Dim myReturn1 As Boolean = False
        Dim SQLstr2 As String
        SQLstr2 = "select "
        SQLstr2 &= " TCD   as tb1_TCD"
        SQLstr2 &= ",HCD   as tb1_HCD"
        SQLstr2 &= ", sum(G0C438) as tb1_G0C438"
        SQLstr2 &= ", sum(G0C439) as tb1_G0C439"
        SQLstr2 &= ", sum(G0C440) as tb1_G0C440"
        SQLstr2 &= ", sum(G0C441) as tb1_G0C441"
        SQLstr2 &= ", sum(G0C442) as tb1_G0C442"
        SQLstr2 &= ", sum(G0C443) as tb1_G0C443"
        SQLstr2 &= ", sum(G0C444) as tb1_G0C444"
        SQLstr2 &= ", sum(G0C445) as tb1_G0C445"
        SQLstr2 &= ", sum(G0C446) as tb1_G0C446"
        ' The source skips G0C447–G0C449 at the point where the J204x triplet would fall, so
        ' G0C446 feeds J2033 and G0C450 feeds J2051.
        SQLstr2 &= ", sum(G0C450) as tb1_G0C450"
        SQLstr2 &= ", sum(G0C451) as tb1_G0C451"
        SQLstr2 &= ", sum(G0C452) as tb1_G0C452"
        SQLstr2 &= ", sum(G0C453) as tb1_G0C453"
        SQLstr2 &= ", sum(G0C454) as tb1_G0C454"
        SQLstr2 &= ", sum(G0C455) as tb1_G0C455"
        SQLstr2 &= ", sum(G0C456) as tb1_G0C456"
        SQLstr2 &= ", sum(G0C457) as tb1_G0C457"
        SQLstr2 &= ", sum(G0C458) as tb1_G0C458"

        SQLstr2 &= " from GETUC02 as tb1 "


        ' Same insurer and month filter as TALRORA12転4. Change it in all six methods together.
        SQLstr2 &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        SQLstr2 &= " group by tcd, hcd;"
        Try
            selectrs = db.ExecuteSql2(SQLstr2, -1)

            If selectrs.HasRows = True Then
                Do Until selectrs.Read() = False
                    Dim SQLstr As String
                    ' Each alias below must match one selected above; a misspelt alias makes the
                    ' reader lookup throw, and that is rethrown with this method's name.
                    SQLstr = "UPDATE JISNC13 SET "
                    SQLstr &= " J2011 =  " & selectrs("tb1_G0C438").ToString
                    SQLstr &= ",J2012 =  " & selectrs("tb1_G0C439").ToString
                    SQLstr &= ",J2013 =  " & selectrs("tb1_G0C440").ToString
                    SQLstr &= ",J2021 =  " & selectrs("tb1_G0C441").ToString
                    SQLstr &= ",J2022 =  " & selectrs("tb1_G0C442").ToString
                    SQLstr &= ",J2023 =  " & selectrs("tb1_G0C443").ToString
                    SQLstr &= ",J2031 =  " & selectrs("tb1_G0C444").ToString
                    SQLstr &= ",J2032 =  " & selectrs("tb1_G0C445").ToString
                    SQLstr &= ",J2033 =  " & selectrs("tb1_G0C446").ToString
                    SQLstr &= ",J2051 =  " & selectrs("tb1_G0C450").ToString
                    SQLstr &= ",J2052 =  " & selectrs("tb1_G0C451").ToString
                    SQLstr &= ",J2053 =  " & selectrs("tb1_G0C452").ToString
                    SQLstr &= ",J2061 =  " & selectrs("tb1_G0C453").ToString
                    SQLstr &= ",J2062 =  " & selectrs("tb1_G0C454").ToString
                    SQLstr &= ",J2063 =  " & selectrs("tb1_G0C455").ToString
                    SQLstr &= ",J2071 =  " & selectrs("tb1_G0C456").ToString
                    SQLstr &= ",J2072 =  " & selectrs("tb1_G0C457").ToString
                    SQLstr &= ",J2073 =  " & selectrs("tb1_G0C458").ToString
                    SQLstr += (" where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & selectrs("tb1_TCD") & " and HCD = " & selectrs("tb1_HCD") & ";")
                    db.ExecuteSql(SQLstr, -1)

                Loop
            End If
            myReturn1 = True
        Catch ex As Exception

            ' Any UPDATE run before the failure stays applied.
            Throw New Exception("TALRORA13転2 " & ex.Message, ex)

        Finally
            If selectrs IsNot Nothing Then selectrs.Dispose()
        End Try

        Return myReturn1

    End Function
    ''' <summary>
    ''' Sums eighteen GETUC03 columns into JISNC13 J3011–J3073, in the same triplet layout as
    ''' TALRORA13転1 and TALRORA13転2.
    ''' </summary>
    Public Function TALRORA13転3(ByVal g選択 As Integer) As Boolean
        Dim selectrs As OdbcDataReader = Nothing
        Dim myReturn1 As Boolean = False
        Dim SQLstr2 As String
        SQLstr2 = "select "
        SQLstr2 &= " TCD   as tb1_TCD"
        SQLstr2 &= ",HCD   as tb1_HCD"
        SQLstr2 &= ", sum(G0C462) as tb1_G0C462"
        SQLstr2 &= ", sum(G0C463) as tb1_G0C463"
        SQLstr2 &= ", sum(G0C464) as tb1_G0C464"
        SQLstr2 &= ", sum(G0C465) as tb1_G0C465"
        SQLstr2 &= ", sum(G0C466) as tb1_G0C466"
        SQLstr2 &= ", sum(G0C467) as tb1_G0C467"
        SQLstr2 &= ", sum(G0C468) as tb1_G0C468"
        SQLstr2 &= ", sum(G0C469) as tb1_G0C469"
        SQLstr2 &= ", sum(G0C470) as tb1_G0C470"
        ' G0C471–G0C473 are skipped, so G0C470 feeds J3033 and G0C474 feeds J3051.
        SQLstr2 &= ", sum(G0C474) as tb1_G0C474"
        SQLstr2 &= ", sum(G0C475) as tb1_G0C475"
        SQLstr2 &= ", sum(G0C476) as tb1_G0C476"
        SQLstr2 &= ", sum(G0C477) as tb1_G0C477"
        SQLstr2 &= ", sum(G0C478) as tb1_G0C478"
        SQLstr2 &= ", sum(G0C479) as tb1_G0C479"
        SQLstr2 &= ", sum(G0C480) as tb1_G0C480"
        SQLstr2 &= ", sum(G0C481) as tb1_G0C481"
        SQLstr2 &= ", sum(G0C482) as tb1_G0C482"
        SQLstr2 &= " from GETUC03 as tb1 "


        ' Same insurer and month filter as TALRORA12転4. Change it in all six methods together.
        SQLstr2 &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        SQLstr2 &= " group by tcd, hcd;"
        Try
            selectrs = db.ExecuteSql2(SQLstr2, -1)

            If selectrs.HasRows = True Then
                Do Until selectrs.Read() = False
                    Dim SQLstr As String
                    ' Updates the J3 block of the same JISNC13 row that the J1 and J2 methods
                    ' write; each method sets only its own columns.
                    SQLstr = "UPDATE JISNC13 SET "
                    SQLstr &= " J3011 =  " & selectrs("tb1_G0C462").ToString
                    SQLstr &= ",J3012 =  " & selectrs("tb1_G0C463").ToString
                    SQLstr &= ",J3013 =  " & selectrs("tb1_G0C464").ToString
                    SQLstr &= ",J3021 =  " & selectrs("tb1_G0C465").ToString
                    SQLstr &= ",J3022 =  " & selectrs("tb1_G0C466").ToString
                    SQLstr &= ",J3023 =  " & selectrs("tb1_G0C467").ToString
                    SQLstr &= ",J3031 =  " & selectrs("tb1_G0C468").ToString
                    SQLstr &= ",J3032 =  " & selectrs("tb1_G0C469").ToString
                    SQLstr &= ",J3033 =  " & selectrs("tb1_G0C470").ToString
                    SQLstr &= ",J3051 =  " & selectrs("tb1_G0C474").ToString
                    SQLstr &= ",J3052 =  " & selectrs("tb1_G0C475").ToString
                    SQLstr &= ",J3053 =  " & selectrs("tb1_G0C476").ToString
                    SQLstr &= ",J3061 =  " & selectrs("tb1_G0C477").ToString
                    SQLstr &= ",J3062 =  " & selectrs("tb1_G0C478").ToString
                    SQLstr &= ",J3063 =  " & selectrs("tb1_G0C479").ToString
                    SQLstr &= ",J3071 =  " & selectrs("tb1_G0C480").ToString
                    SQLstr &= ",J3072 =  " & selectrs("tb1_G0C481").ToString
                    SQLstr &= ",J3073 =  " & selectrs("tb1_G0C482").ToString
                    SQLstr += (" where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & selectrs("tb1_TCD") & " and HCD = " & selectrs("tb1_HCD") & ";")
                    db.ExecuteSql(SQLstr, -1)

                Loop
            End If
            myReturn1 = True
        Catch ex As Exception

            ' Rethrown with the method name; the reader is still disposed in Finally.
            Throw New Exception("TALRORA13転3 " & ex.Message, ex)

        Finally
            If selectrs IsNot Nothing Then selectrs.Dispose()
        End Try

        Return myReturn1

    End Function

    ''' <summary>
    ''' Reads GETUC04 like TALRORA12転4 but with a different column set, and writes into JISNC13
    ''' J4011–J4073. Running both fills the JISNC12 and JISNC13 blocks from the same month window.
    ''' </summary>
    Public Function TALRORA13転4(ByVal g選択 As Integer) As Boolean
        ' The source runs G0C486–G0C494 and then G0C498–G0C506, skipping G0C495–G0C497 where the
        ' J404x triplet would fall; G0C494 feeds J4033 and G0C498 feeds J4051.
        Dim selectrs As OdbcDataReader = Nothing
        Dim myReturn1 As Boolean = False
        Dim SQLstr2 As String
        SQLstr2 = "select "
        SQLstr2 &= " TCD   as tb1_TCD"
        SQLstr2 &= ",HCD   as tb1_HCD"
        SQLstr2 &= ", sum(G0C486) as tb1_G0C486"
        SQLstr2 &= ", sum(G0C487) as tb1_G0C487"
        SQLstr2 &= ", sum(G0C488) as tb1_G0C488"
        SQLstr2 &= ", sum(G0C489) as tb1_G0C489"
        SQLstr2 &= ", sum(G0C490) as tb1_G0C490"
        SQLstr2 &= ", sum(G0C491) as tb1_G0C491"
        SQLstr2 &= ", sum(G0C492) as tb1_G0C492"
        SQLstr2 &= ", sum(G0C493) as tb1_G0C493"
        SQLstr2 &= ", sum(G0C494) as tb1_G0C494"
        SQLstr2 &= ", sum(G0C498) as tb1_G0C498"
        SQLstr2 &= ", sum(G0C499) as tb1_G0C499"
        SQLstr2 &= ", sum(G0C500) as tb1_G0C500"
        SQLstr2 &= ", sum(G0C501) as tb1_G0C501"
        SQLstr2 &= ", sum(G0C502) as tb1_G0C502"
        SQLstr2 &= ", sum(G0C503) as tb1_G0C503"
        SQLstr2 &= ", sum(G0C504) as tb1_G0C504"
        SQLstr2 &= ", sum(G0C505) as tb1_G0C505"
        SQLstr2 &= ", sum(G0C506) as tb1_G0C506"

        SQLstr2 &= " from GETUC04 as tb1 "


        ' Same insurer and month filter as TALRORA12転4. Change it in all six methods together.
        SQLstr2 &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        SQLstr2 &= " group by tcd, hcd;"
        Try
            ' This query reads GETUC04 through the same window as TALRORA12转4, so both methods
            ' total the same months for each insurer.
            selectrs = db.ExecuteSql2(SQLstr2, -1)

            If selectrs.HasRows = True Then
                Do Until selectrs.Read() = False
                    Dim SQLstr As String
                    SQLstr = "UPDATE JISNC13 SET "
                    SQLstr &= " J4011 =  " & selectrs("tb1_G0C486").ToString
                    SQLstr &= ",J4012 =  " & selectrs("tb1_G0C487").ToString
                    SQLstr &= ",J4013 =  " & selectrs("tb1_G0C488").ToString
                    SQLstr &= ",J4021 =  " & selectrs("tb1_G0C489").ToString
                    SQLstr &= ",J4022 =  " & selectrs("tb1_G0C490").ToString
                    SQLstr &= ",J4023 =  " & selectrs("tb1_G0C491").ToString
                    SQLstr &= ",J4031 =  " & selectrs("tb1_G0C492").ToString
                    SQLstr &= ",J4032 =  " & selectrs("tb1_G0C493").ToString
                    SQLstr &= ",J4033 =  " & selectrs("tb1_G0C494").ToString
                    SQLstr &= ",J4051 =  " & selectrs("tb1_G0C498").ToString
                    SQLstr &= ",J4052 =  " & selectrs("tb1_G0C499").ToString
                    SQLstr &= ",J4053 =  " & selectrs("tb1_G0C500").ToString
                    SQLstr &= ",J4061 =  " & selectrs("tb1_G0C501").ToString
                    SQLstr &= ",J4062 =  " & selectrs("tb1_G0C502").ToString
                    SQLstr &= ",J4063 =  " & selectrs("tb1_G0C503").ToString
                    SQLstr &= ",J4071 =  " & selectrs("tb1_G0C504").ToString
                    SQLstr &= ",J4072 =  " & selectrs("tb1_G0C505").ToString
                    SQLstr &= ",J4073 =  " & selectrs("tb1_G0C506").ToString

                    ' Same key rule as the other methods: an insurer with no JISNC13 row for gﾈﾝﾄﾞ
                    ' gets nothing.
                    SQLstr += (" where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & selectrs("tb1_TCD") & " and HCD = " & selectrs("tb1_HCD") & ";")
                    db.ExecuteSql(SQLstr, -1)

                Loop
            End If
            ' As in the other five methods, True is the only value this method returns; every
            ' failure surfaces as an exception.
            myReturn1 = True
        Catch ex As Exception

            Throw New Exception("TALRORA13転4 " & ex.Message, ex)

        Finally
            ' Disposes the reader on every path, once the loop has finished or after a failure.
            If selectrs IsNot Nothing Then selectrs.Dispose()
        End Try

        Return myReturn1

    End Function
End Class
