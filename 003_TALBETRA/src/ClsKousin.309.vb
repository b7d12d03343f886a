' Recomputes and prunes records in JISY07031 for the year gﾈﾝﾄﾞ and the code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with
' each method building its SQL text by concatenation and running it through db. J06031Z更51 reads
' each DIV 02 row with HCD 300–887, sums five groups of nine columns into J2201, J2202, J2207,
' J2208 and J2205, and copies J0012 and J0021 from the matching DIV 00 row. J06031Z更24 sets SEL on
' the same DIV 02 rows from a row count in JISY07WK. J06031Z更25 then deletes every row of that
' year and code whose SEL is 1, so it acts on whatever flags were set before it runs. The two
' selecting methods share one filter: gikbn1 = 0 limits the work to the single HCD in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 covers every HCD that 保険者マスタ marks with SEL = 1.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True whenever it returns at all, because any failure is rethrown rather than leaving
    ''' returnValue False. Each matched row gets its own UPDATE, keyed by PKSEQ.
    ''' </summary>
    Public Function J06031Z更51(gikbn1 As Integer) As Boolean
        Dim tmpReader As OdbcDataReader = Nothing
        Dim returnValue As Boolean = False
        Dim strQuery As String
        Dim strUpdate As String
        Dim int年度 As Date
        ' decKo1 to decKo45 hold the five nine-column groups read below, in the order they are
        ' summed: 1–9, 10–18, 19–27, 28–36 and 37–45.
        Dim decKo1 As Decimal
        Dim decKo2 As Decimal
        Dim decKo3 As Decimal
        Dim decKo4 As Decimal
        Dim decKo5 As Decimal
        Dim decKo6 As Decimal
        Dim decKo7 As Decimal
        Dim decKo8 As Decimal
        Dim decKo9 As Decimal
        Dim decKo10 As Decimal
        Dim decKo11 As Decimal
        Dim decKo12 As Decimal
        Dim decKo13 As Decimal
        Dim decKo14 As Decimal
        Dim decKo15 As Decimal
        Dim decKo16 As Decimal
        Dim decKo17 As Decimal
        Dim decKo18 As Decimal
        Dim decKo19 As Decimal
        Dim decKo20 As Decimal
        Dim decKo21 As Decimal
        Dim decKo22 As Decimal
        Dim decKo23 As Decimal
        Dim decKo24 As Decimal
        Dim decKo25 As Decimal
        Dim decKo26 As Decimal
        Dim decKo27 As Decimal
        Dim decKo28 As Decimal
        Dim decKo29 As Decimal
        Dim decKo30 As Decimal
        Dim decKo31 As Decimal
        Dim decKo32 As Decimal
        Dim decKo33 As Decimal
        Dim decKo34 As Decimal
        Dim decKo35 As Decimal
        Dim decKo36 As Decimal
        Dim decKo37 As Decimal
        Dim decKo38 As Decimal
        Dim decKo39 As Decimal
        Dim decKo40 As Decimal
        Dim decKo41 As Decimal
        Dim decKo42 As Decimal
        Dim decKo43 As Decimal
        Dim decKo44 As Decimal
        Dim decKo45 As Decimal

        ' Every column is aliased with a tb1_ or tb2_ prefix because both sides of the join are
        ' the same table, and the reader fetches values by these aliases.
        strQuery = "select "
        strQuery = strQuery & " tb1.PKSEQ as tb1_PKSEQ"
        strQuery = strQuery & ",tb1.NENDO as tb1_NENDO"
        strQuery = strQuery & ",tb1.TUKI as tb1_TUKI"
        strQuery = strQuery & ",tb1.TCD as tb1_TCD"
        strQuery = strQuery & ",tb1.HCD as tb1_HCD"
        strQuery = strQuery & ",tb1.DIV as tb1_DIV"
        strQuery = strQuery & ",tb1.CHKKEY as tb1_CHKKEY"
        strQuery = strQuery & ",tb1.J200101 as tb1_J200101"
        strQuery = strQuery & ",tb1.J200102 as tb1_J200102"
        strQuery = strQuery & ",tb1.J200103 as tb1_J200103"
        strQuery = strQuery & ",tb1.J200104 as tb1_J200104"
        strQuery = strQuery & ",tb1.J200105 as tb1_J200105"
        strQuery = strQuery & ",tb1.J200106 as tb1_J200106"
        strQuery = strQuery & ",tb1.J200107 as tb1_J200107"
        strQuery = strQuery & ",tb1.J200108 as tb1_J200108"
        strQuery = strQuery & ",tb1.J200109 as tb1_J200109"
        strQuery = strQuery & ",tb1.J200201 as tb1_J200201"
        strQuery = strQuery & ",tb1.J200202 as tb1_J200202"
        strQuery = strQuery & ",tb1.J200203 as tb1_J200203"
        strQuery = strQuery & ",tb1.J200204 as tb1_J200204"
        strQuery = strQuery & ",tb1.J200205 as tb1_J200205"
        strQuery = strQuery & ",tb1.J200206 as tb1_J200206"
        strQuery = strQuery & ",tb1.J200207 as tb1_J200207"
        strQuery = strQuery & ",tb1.J200208 as tb1_J200208"
        strQuery = strQuery & ",tb1.J200209 as tb1_J200209"
        strQuery = strQuery & ",tb1.J200301 as tb1_J200301"
        strQuery = strQuery & ",tb1.J200302 as tb1_J200302"
        strQuery = strQuery & ",tb1.J200303 as tb1_J200303"
        strQuery = strQuery & ",tb1.J200304 as tb1_J200304"
        strQuery = strQuery & ",tb1.J200305 as tb1_J200305"
        strQuery = strQuery & ",tb1.J200306 as tb1_J200306"
        strQuery = strQuery & ",tb1.J200307 as tb1_J200307"
        strQuery = strQuery & ",tb1.J200308 as tb1_J200308"
        strQuery = strQuery & ",tb1.J200309 as tb1_J200309"
        strQuery = strQuery & ",tb1.J200401 as tb1_J200401"
        strQuery = strQuery & ",tb1.J200402 as tb1_J200402"
        strQuery = strQuery & ",tb1.J200403 as tb1_J200403"
        strQuery = strQuery & ",tb1.J200404 as tb1_J200404"
        strQuery = strQuery & ",tb1.J200405 as tb1_J200405"
        strQuery = strQuery & ",tb1.J200406 as tb1_J200406"
        strQuery = strQuery & ",tb1.J200407 as tb1_J200407"
        strQuery = strQuery & ",tb1.J200408 as tb1_J200408"
        strQuery = strQuery & ",tb1.J200409 as tb1_J200409"
        strQuery = strQuery & ",tb1.J204001 as tb1_J204001"
        strQuery = strQuery & ",tb1.J204002 as tb1_J204002"
        strQuery = strQuery & ",tb1.J204003 as tb1_J204003"
        strQuery = strQuery & ",tb1.J204004 as tb1_J204004"
        strQuery = strQuery & ",tb1.J204005 as tb1_J204005"
        strQuery = strQuery & ",tb1.J204006 as tb1_J204006"
        strQuery = strQuery & ",tb1.J204007 as tb1_J204007"
        strQuery = strQuery & ",tb1.J204008 as tb1_J204008"
        strQuery = strQuery & ",tb1.J204009 as tb1_J204009"
        strQuery = strQuery & ",tb1.J204101 as tb1_J204101"
        strQuery = strQuery & ",tb1.J204102 as tb1_J204102"
        strQuery = strQuery & ",tb1.J204103 as tb1_J204103"
        strQuery = strQuery & ",tb1.J204104 as tb1_J204104"
        strQuery = strQuery & ",tb1.J204105 as tb1_J204105"
        strQuery = strQuery & ",tb1.J204106 as tb1_J204106"
        strQuery = strQuery & ",tb1.J204107 as tb1_J204107"
        strQuery = strQuery & ",tb1.J204108 as tb1_J204108"
        strQuery = strQuery & ",tb1.J204109 as tb1_J204109"
        strQuery = strQuery & ",tb1.J204201 as tb1_J204201"
        strQuery = strQuery & ",tb1.J204202 as tb1_J204202"
        strQuery = strQuery & ",tb1.J204203 as tb1_J204203"
        strQuery = strQuery & ",tb1.J204204 as tb1_J204204"
        strQuery = strQuery & ",tb1.J204205 as tb1_J204205"
        strQuery = strQuery & ",tb1.J204206 as tb1_J204206"
        strQuery = strQuery & ",tb1.J204207 as tb1_J204207"
        strQuery = strQuery & ",tb1.J204208 as tb1_J204208"
        strQuery = strQuery & ",tb1.J204209 as tb1_J204209"
        strQuery = strQuery & ",tb1.J204701 as tb1_J204701"
        strQuery = strQuery & ",tb1.J204702 as tb1_J204702"
        strQuery = strQuery & ",tb1.J204703 as tb1_J204703"
        strQuery = strQuery & ",tb1.J204704 as tb1_J204704"
        strQuery = strQuery & ",tb1.J204705 as tb1_J204705"
        strQuery = strQuery & ",tb1.J204706 as tb1_J204706"
        strQuery = strQuery & ",tb1.J204707 as tb1_J204707"
        strQuery = strQuery & ",tb1.J204708 as tb1_J204708"
        strQuery = strQuery & ",tb1.J204709 as tb1_J204709"
        strQuery = strQuery & ",tb1.J204801 as tb1_J204801"
        strQuery = strQuery & ",tb1.J204802 as tb1_J204802"
        strQuery = strQuery & ",tb1.J204803 as tb1_J204803"
        strQuery = strQuery & ",tb1.J204804 as tb1_J204804"
        strQuery = strQuery & ",tb1.J204805 as tb1_J204805"
        strQuery = strQuery & ",tb1.J204806 as tb1_J204806"
        strQuery = strQuery & ",tb1.J204807 as tb1_J204807"
        strQuery = strQuery & ",tb1.J204808 as tb1_J204808"
        strQuery = strQuery & ",tb1.J204809 as tb1_J204809"
        strQuery = strQuery & ",tb1.J204401 as tb1_J204401"
        strQuery = strQuery & ",tb1.J204402 as tb1_J204402"
        strQuery = strQuery & ",tb1.J204403 as tb1_J204403"
        strQuery = strQuery & ",tb1.J204404 as tb1_J204404"
        strQuery = strQuery & ",tb1.J204405 as tb1_J204405"
        strQuery = strQuery & ",tb1.J204406 as tb1_J204406"
        strQuery = strQuery & ",tb1.J204407 as tb1_J204407"
        strQuery = strQuery & ",tb1.J204408 as tb1_J204408"
        strQuery = strQuery & ",tb1.J204409 as tb1_J204409"
        strQuery = strQuery & ",tb1.J204501 as tb1_J204501"
        strQuery = strQuery & ",tb1.J204502 as tb1_J204502"
        strQuery = strQuery & ",tb1.J204503 as tb1_J204503"
        strQuery = strQuery & ",tb1.J204504 as tb1_J204504"
        strQuery = strQuery & ",tb1.J204505 as tb1_J204505"
        strQuery = strQuery & ",tb1.J204506 as tb1_J204506"
        strQuery = strQuery & ",tb1.J204507 as tb1_J204507"
        strQuery = strQuery & ",tb1.J204508 as tb1_J204508"
        strQuery = strQuery & ",tb1.J204509 as tb1_J204509"
        strQuery = strQuery & ",tb1.J2201 as tb1_J2201"
        strQuery = strQuery & ",tb1.J2202 as tb1_J2202"
        strQuery = strQuery & ",tb1.J2207 as tb1_J2207"
        strQuery = strQuery & ",tb1.J2208 as tb1_J2208"
        strQuery = strQuery & ",tb1.J2205 as tb1_J2205"
        strQuery = strQuery & ",tb2.J0012 as tb2_J0012"
        strQuery = strQuery & ",tb2.J0021 as tb2_J0021"
        strQuery = strQuery & " from JISY07031 as tb1"

        ' The self-join pairs each row with the other rows of the same NENDO, TCD and HCD. Because
        ' the WHERE clause tests tb2.DIV = 00, a DIV 02 row with no DIV 00 partner produces no
        ' result and is left untouched. If several DIV 00 rows exist, the DIV 02 row is returned,
        ' and updated, once per partner.
        strQuery = strQuery & " left join JISY07031 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' gikbn1 selects the scope. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with 1, every HCD
        ' whose 保険者マスタ entry has SEL = 1 matches; any other value satisfies neither branch, so no
        ' rows are read and the method still returns True. Example: with gikbn1 = 1, and SEL = 1
        ' for HCD 301 and 0 for 302 in 保険者マスタ, only the rows for 301 are updated. NENDO is spliced
        ' in quoted, TCD and HCD unquoted.
        strQuery = strQuery & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
          " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
          " and " &
          " (" & "(" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0" & ") or" & " (" & " (" & "select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & " " & " = 1" & " " & " and " & "  " & gikbn1.ToString & "= 1" & ")" & ")" & " " &
          " and " & " tb1.HCD between 300 and 887 " &
          " and " & " tb1.DIV = 02 " &
          " and " & " tb2.DIV = 00"


        Try

            ' The reader stays open for the whole loop while each UPDATE is issued through
            ' db.ExecuteSql.
            tmpReader = db.ExecuteSql2(strQuery)

            ' With no matching rows the loop is skipped and the method still reports success.
            If tmpReader.HasRows Then
                Do Until tmpReader.Read = False

                    '基本項目
                    int年度 = tmpReader("tb1_NENDO")
                    ' Assigning a reader value to a Decimal converts it under Option Strict Off. A
                    ' NULL in any of these 45 columns throws, and the Catch below rewraps and
                    ' rethrows it, so the loop stops at that row.
                    decKo1 = tmpReader("tb1_J204101")
                    decKo2 = tmpReader("tb1_J204102")
                    decKo3 = tmpReader("tb1_J204103")
                    decKo4 = tmpReader("tb1_J204104")
                    decKo5 = tmpReader("tb1_J204105")
                    decKo6 = tmpReader("tb1_J204106")
                    decKo7 = tmpReader("tb1_J204107")
                    decKo8 = tmpReader("tb1_J204108")
                    decKo9 = tmpReader("tb1_J204109")
                    decKo10 = tmpReader("tb1_J204201")
                    decKo11 = tmpReader("tb1_J204202")
                    decKo12 = tmpReader("tb1_J204203")
                    decKo13 = tmpReader("tb1_J204204")
                    decKo14 = tmpReader("tb1_J204205")
                    decKo15 = tmpReader("tb1_J204206")
                    decKo16 = tmpReader("tb1_J204207")
                    decKo17 = tmpReader("tb1_J204208")
                    decKo18 = tmpReader("tb1_J204209")
                    decKo19 = tmpReader("tb1_J204701")
                    decKo20 = tmpReader("tb1_J204702")
                    decKo21 = tmpReader("tb1_J204703")
                    decKo22 = tmpReader("tb1_J204704")
                    decKo23 = tmpReader("tb1_J204705")
                    decKo24 = tmpReader("tb1_J204706")
                    decKo25 = tmpReader("tb1_J204707")
                    decKo26 = tmpReader("tb1_J204708")
                    decKo27 = tmpReader("tb1_J204709")
                    decKo28 = tmpReader("tb1_J204801")
                    decKo29 = tmpReader("tb1_J204802")
                    decKo30 = tmpReader("tb1_J204803")
                    decKo31 = tmpReader("tb1_J204804")
                    decKo32 = tmpReader("tb1_J204805")
                    decKo33 = tmpReader("tb1_J204806")
                    decKo34 = tmpReader("tb1_J204807")
                    decKo35 = tmpReader("tb1_J204808")
                    decKo36 = tmpReader("tb1_J204809")
                    decKo37 = tmpReader("tb1_J204501")
                    decKo38 = tmpReader("tb1_J204502")
                    decKo39 = tmpReader("tb1_J204503")
                    decKo40 = tmpReader("tb1_J204504")
                    decKo41 = tmpReader("tb1_J204505")
                    decKo42 = tmpReader("tb1_J204506")
                    decKo43 = tmpReader("tb1_J204507")
                    decKo44 = tmpReader("tb1_J204508")
                    decKo45 = tmpReader("tb1_J204509")

                    strUpdate = "UPDATE JISY07031 SET "

                    ' J0012 and J0021 come from the DIV 00 partner, so the DIV 02 row takes on
                    ' those values. A NULL there is written as SQL Null rather than as a quoted
                    ' value.
                    If IsDBNull(tmpReader("tb2_J0012")) Then
                        strUpdate = strUpdate & " J0012 = Null"
                    Else
                        strUpdate = strUpdate & " J0012 = '" & tmpReader("tb2_J0012") & "'"
                    End If
                    If IsDBNull(tmpReader("tb2_J0021")) Then
                        strUpdate = strUpdate & ",J0021 = Null"
                    Else
                        strUpdate = strUpdate & ",J0021 = '" & tmpReader("tb2_J0021") & "'"
                    End If

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the row's own values,
                    ' so these fields keep what they held.
                    strUpdate = strUpdate & ",NENDO =  '" & tmpReader("tb1_NENDO") & "'"

                    strUpdate = strUpdate & ",TCD =  " & tmpReader("tb1_TCD")
                    strUpdate = strUpdate & ",HCD =  " & tmpReader("tb1_HCD")
                    strUpdate = strUpdate & ",DIV =  " & tmpReader("tb1_DIV")


                    strUpdate = strUpdate & ",CHKKEY =  '" & tmpReader("tb1_CHKKEY") & "'"

                    ' Each total sums one nine-column group: J2201 from J204101–J204109, J2202
                    ' from J204201–J204209, J2207 from J204701–J204709, J2208 from
                    ' J204801–J204809, and J2205 from J204501–J204509. Example: if J204101 to
                    ' J204109 hold 1 through 9, J2201 is set to 45. Each Decimal sum is turned
                    ' into text by concatenation and placed unquoted in the SQL.
                    strUpdate = strUpdate & ",J2201 =  " & (decKo1 + decKo2 + decKo3 + decKo4 + decKo5 + decKo6 + decKo7 + decKo8 + decKo9)
                    strUpdate = strUpdate & ",J2202 =  " & (decKo10 + decKo11 + decKo12 + decKo13 + decKo14 + decKo15 + decKo16 + decKo17 + decKo18)
                    strUpdate = strUpdate & ",J2207 =  " & (decKo19 + decKo20 + decKo21 + decKo22 + decKo23 + decKo24 + decKo25 + decKo26 + decKo27)
                    strUpdate = strUpdate & ",J2208 =  " & (decKo28 + decKo29 + decKo30 + decKo31 + decKo32 + decKo33 + decKo34 + decKo35 + decKo36)
                    strUpdate = strUpdate & ",J2205 =  " & (decKo37 + decKo38 + decKo39 + decKo40 + decKo41 + decKo42 + decKo43 + decKo44 + decKo45)


                    ' PKSEQ picks out the single DIV 02 row to change, so the DIV 00 partner it
                    ' was joined with is not modified.
                    strUpdate = strUpdate & " where PKSEQ = " & tmpReader("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strUpdate)


                Loop
            End If

            returnValue = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can tell which step failed.
            Throw New Exception("J06031Z更51 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is closed even when an UPDATE throws
            ' partway through the loop.
            If tmpReader IsNot Nothing Then
                tmpReader.Dispose()
            End If
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Flags each DIV 02 row in scope with SEL = 1 or 0, according to how many JISY07WK rows share
    ''' its NENDO, TCD and HCD. It uses the same year, TCD, gikbn1 and HCD 300–887 filter as
    ''' J06031Z更51 but needs no DIV 00 partner. Like J06031Z更51, it returns True whenever it
    ''' returns.
    ''' </summary>
    Public Function J06031Z更24(gikbn1 As Integer) As Boolean
        Dim tmpReader As OdbcDataReader = Nothing
        Dim returnValue As Boolean = False
        Dim strQuery As String
        Dim strUpdate As String
        ' Holds the count that Refer2 returns for the current row.
        Dim dblCnt As Decimal

        strQuery = "select "
        strQuery = strQuery & " tb1.PKSEQ as tb1_PKSEQ"
        strQuery = strQuery & ",tb1.NENDO as tb1_NENDO"
        strQuery = strQuery & ",tb1.TCD as tb1_TCD"
        strQuery = strQuery & ",tb1.HCD as tb1_HCD"
        strQuery = strQuery & ",tb1.SEL as tb1_SEL"
        strQuery = strQuery & " from JISY07031 as tb1"

        ' The scope rule is the same as in J06031Z更51. 保険者マスタ.SEL chooses which HCDs are processed
        ' when gikbn1 = 1, while the SEL column of JISY07031 is what this method writes.
        strQuery = strQuery & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
          " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
          " and " &
          " (" & "(" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0" & ") or" & " (" & " (" & "select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & " " & " = 1" & " " & " and " & "  " & gikbn1.ToString & "= 1" & ")" & ")" & " " &
          " and " & " tb1.HCD between 300 and 887 " &
          " and " & " tb1.DIV = 02 "

        Try

            ' As in J06031Z更51, the reader remains open while each row's UPDATE runs.
            tmpReader = db.ExecuteSql2(strQuery)

            If tmpReader.HasRows Then
                Do Until tmpReader.Read = False

                    ' Counts the JISY07WK rows that match the current row's NENDO, TCD and HCD,
                    ' with one lookup per row read.
                    dblCnt = Refer2("JISY07WK", "count(NENDO) as cnt", _
                                      "NENDO = '" & tmpReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & tmpReader("tb1_TCD") & " And " & "HCD" & " = " & tmpReader("tb1_HCD"), "")

                    strUpdate = "UPDATE JISY07031 SET "
                    ' Fewer than ten matching rows sets SEL to 1, and ten or more sets it to 0.
                    ' Example: a count of 9 gives 1, a count of 10 gives 0, and a count of 0 also
                    ' gives 1.
                    strUpdate = strUpdate & " SEL =  " & If(dblCnt < 10, 1, 0)

                    strUpdate = strUpdate & " where PKSEQ = " & tmpReader("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strUpdate)

                Loop
            End If

            returnValue = True

        Catch ex As Exception
            ' Same wrapping as in J06031Z更51, tagged with this method's name.
            Throw New Exception("J06031Z更24 " & ex.Message, ex)
        Finally
            If tmpReader IsNot Nothing Then
                tmpReader.Dispose()
            End If
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Deletes, in one statement, every JISY07031 row for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ whose SEL is 1.
    ''' The WHERE clause tests only year, TCD and SEL, so it also removes flagged rows outside the
    ''' HCD range and DIV that J06031Z更24 examined. Rows whose SEL is 0 or NULL remain.
    ''' </summary>
    Public Function J06031Z更25(gikbn1 As Integer) As Boolean

        Dim returnValue As Boolean = False

        Dim strQuery As String = ""

        strQuery = "  Delete From JISY07031 as tb1 "
        strQuery = strQuery & "  where tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.SEL = 1"

        Try

            ' Nothing is read back: success is reported by returning True, and a failure is
            ' rewrapped and rethrown below.
            db.ExecuteSql(strQuery)

            returnValue = True

        Catch ex As Exception
            Throw New Exception("J06031Z更25 " & ex.Message, ex)
        End Try

        Return returnValue

    End Function

End Class
