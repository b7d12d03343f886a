' Copies per-division figures from JISY07WK into matching columns of JISY07011 for the year and
' prefecture held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One join query pairs each JISY07011 row of DIV 03
' with each JISY07WK row of DIV up to 9. Every joined row produces one UPDATE keyed by PKSEQ. The
' JISY07WK DIV picks which numbered column set receives the data, so one JISY07011 row can be
' updated once per division. Three of the written columns are products of a JISY07WK amount and
' its rate.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 事業所一覧表_事業所根拠データ
    ''' </summary>
    ''' <param name="gikbn1">0=保険者,1=共同</param>
    Public Function J060111更23(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose the reader even when the query
        ' itself throws.
        Dim Dr As OdbcDataReader = Nothing
        ' The result becomes True only after every row is processed; failures leave through the
        ' rethrown exception rather than a False return.
        J060111更23 = False

        Dim SqlSelect As String
        Dim SqlUpdate As String

        ' Each J2xxx column group is selected with suffixes 01 to 09, and every column is aliased
        ' with a tb1_ or tb2_ prefix so the loop can read the two DIV columns separately.
        SqlSelect = "select "              'tb1,tb2
        SqlSelect &= " tb1.PKSEQ as tb1_PKSEQ"
        SqlSelect &= ",tb1.NENDO as tb1_NENDO"
        SqlSelect &= ",tb1.TUKI as tb1_TUKI"
        SqlSelect &= ",tb1.TCD as tb1_TCD"
        SqlSelect &= ",tb1.HCD as tb1_HCD"
        SqlSelect &= ",tb1.DIV as tb1_DIV"
        SqlSelect &= ",tb1.CHKKEY as tb1_CHKKEY"
        SqlSelect &= ",tb1.J200101 as tb1_J200101"
        SqlSelect &= ",tb1.J200102 as tb1_J200102"
        SqlSelect &= ",tb1.J200103 as tb1_J200103"
        SqlSelect &= ",tb1.J200104 as tb1_J200104"
        SqlSelect &= ",tb1.J200105 as tb1_J200105"
        SqlSelect &= ",tb1.J200106 as tb1_J200106"
        SqlSelect &= ",tb1.J200107 as tb1_J200107"
        SqlSelect &= ",tb1.J200108 as tb1_J200108"
        SqlSelect &= ",tb1.J200109 as tb1_J200109"
        SqlSelect &= ",tb1.J200201 as tb1_J200201"
        SqlSelect &= ",tb1.J200202 as tb1_J200202"
        SqlSelect &= ",tb1.J200203 as tb1_J200203"
        SqlSelect &= ",tb1.J200204 as tb1_J200204"
        SqlSelect &= ",tb1.J200205 as tb1_J200205"
        SqlSelect &= ",tb1.J200206 as tb1_J200206"
        SqlSelect &= ",tb1.J200207 as tb1_J200207"
        SqlSelect &= ",tb1.J200208 as tb1_J200208"
        SqlSelect &= ",tb1.J200209 as tb1_J200209"
        SqlSelect &= ",tb1.J200301 as tb1_J200301"
        SqlSelect &= ",tb1.J200302 as tb1_J200302"
        SqlSelect &= ",tb1.J200303 as tb1_J200303"
        SqlSelect &= ",tb1.J200304 as tb1_J200304"
        SqlSelect &= ",tb1.J200305 as tb1_J200305"
        SqlSelect &= ",tb1.J200306 as tb1_J200306"
        SqlSelect &= ",tb1.J200307 as tb1_J200307"
        SqlSelect &= ",tb1.J200308 as tb1_J200308"
        SqlSelect &= ",tb1.J200309 as tb1_J200309"
        SqlSelect &= ",tb1.J200401 as tb1_J200401"
        SqlSelect &= ",tb1.J200402 as tb1_J200402"
        SqlSelect &= ",tb1.J200403 as tb1_J200403"
        SqlSelect &= ",tb1.J200404 as tb1_J200404"
        SqlSelect &= ",tb1.J200405 as tb1_J200405"
        SqlSelect &= ",tb1.J200406 as tb1_J200406"
        SqlSelect &= ",tb1.J200407 as tb1_J200407"
        SqlSelect &= ",tb1.J200408 as tb1_J200408"
        SqlSelect &= ",tb1.J200409 as tb1_J200409"
        SqlSelect &= ",tb1.J204001 as tb1_J204001"
        SqlSelect &= ",tb1.J204002 as tb1_J204002"
        SqlSelect &= ",tb1.J204003 as tb1_J204003"
        SqlSelect &= ",tb1.J204004 as tb1_J204004"
        SqlSelect &= ",tb1.J204005 as tb1_J204005"
        SqlSelect &= ",tb1.J204006 as tb1_J204006"
        SqlSelect &= ",tb1.J204007 as tb1_J204007"
        SqlSelect &= ",tb1.J204008 as tb1_J204008"
        SqlSelect &= ",tb1.J204009 as tb1_J204009"
        SqlSelect &= ",tb1.J204101 as tb1_J204101"
        SqlSelect &= ",tb1.J204102 as tb1_J204102"
        SqlSelect &= ",tb1.J204103 as tb1_J204103"
        SqlSelect &= ",tb1.J204104 as tb1_J204104"
        SqlSelect &= ",tb1.J204105 as tb1_J204105"
        SqlSelect &= ",tb1.J204106 as tb1_J204106"
        SqlSelect &= ",tb1.J204107 as tb1_J204107"
        SqlSelect &= ",tb1.J204108 as tb1_J204108"
        SqlSelect &= ",tb1.J204109 as tb1_J204109"
        SqlSelect &= ",tb1.J204401 as tb1_J204401"
        SqlSelect &= ",tb1.J204402 as tb1_J204402"
        SqlSelect &= ",tb1.J204403 as tb1_J204403"
        SqlSelect &= ",tb1.J204404 as tb1_J204404"
        SqlSelect &= ",tb1.J204405 as tb1_J204405"
        SqlSelect &= ",tb1.J204406 as tb1_J204406"
        SqlSelect &= ",tb1.J204407 as tb1_J204407"
        SqlSelect &= ",tb1.J204408 as tb1_J204408"
        SqlSelect &= ",tb1.J204409 as tb1_J204409"
        SqlSelect &= ",tb1.J204501 as tb1_J204501"
        SqlSelect &= ",tb1.J204502 as tb1_J204502"
        SqlSelect &= ",tb1.J204503 as tb1_J204503"
        SqlSelect &= ",tb1.J204504 as tb1_J204504"
        SqlSelect &= ",tb1.J204505 as tb1_J204505"
        SqlSelect &= ",tb1.J204506 as tb1_J204506"
        SqlSelect &= ",tb1.J204507 as tb1_J204507"
        SqlSelect &= ",tb1.J204508 as tb1_J204508"
        SqlSelect &= ",tb1.J204509 as tb1_J204509"
        SqlSelect &= ",tb1.J234101 as tb1_J234101"
        SqlSelect &= ",tb1.J234102 as tb1_J234102"
        SqlSelect &= ",tb1.J234103 as tb1_J234103"
        SqlSelect &= ",tb1.J234104 as tb1_J234104"
        SqlSelect &= ",tb1.J234105 as tb1_J234105"
        SqlSelect &= ",tb1.J234106 as tb1_J234106"
        SqlSelect &= ",tb1.J234107 as tb1_J234107"
        SqlSelect &= ",tb1.J234108 as tb1_J234108"
        SqlSelect &= ",tb1.J234109 as tb1_J234109"
        SqlSelect &= ",tb1.J234501 as tb1_J234501"
        SqlSelect &= ",tb1.J234502 as tb1_J234502"
        SqlSelect &= ",tb1.J234503 as tb1_J234503"
        SqlSelect &= ",tb1.J234504 as tb1_J234504"
        SqlSelect &= ",tb1.J234505 as tb1_J234505"
        SqlSelect &= ",tb1.J234506 as tb1_J234506"
        SqlSelect &= ",tb1.J234507 as tb1_J234507"
        SqlSelect &= ",tb1.J234508 as tb1_J234508"
        SqlSelect &= ",tb1.J234509 as tb1_J234509"
        SqlSelect &= ",tb1.J264101 as tb1_J264101"
        SqlSelect &= ",tb1.J264102 as tb1_J264102"
        SqlSelect &= ",tb1.J264103 as tb1_J264103"
        SqlSelect &= ",tb1.J264104 as tb1_J264104"
        SqlSelect &= ",tb1.J264105 as tb1_J264105"
        SqlSelect &= ",tb1.J264106 as tb1_J264106"
        SqlSelect &= ",tb1.J264107 as tb1_J264107"
        SqlSelect &= ",tb1.J264108 as tb1_J264108"
        SqlSelect &= ",tb1.J264109 as tb1_J264109"
        SqlSelect &= ",tb1.J264501 as tb1_J264501"
        SqlSelect &= ",tb1.J264502 as tb1_J264502"
        SqlSelect &= ",tb1.J264503 as tb1_J264503"
        SqlSelect &= ",tb1.J264504 as tb1_J264504"
        SqlSelect &= ",tb1.J264505 as tb1_J264505"
        SqlSelect &= ",tb1.J264506 as tb1_J264506"
        SqlSelect &= ",tb1.J264507 as tb1_J264507"
        SqlSelect &= ",tb1.J264508 as tb1_J264508"
        SqlSelect &= ",tb1.J264509 as tb1_J264509"
        SqlSelect &= ",tb2.DIV as tb2_DIV"
        SqlSelect &= ",tb2.J0001 as tb2_J0001"
        SqlSelect &= ",tb2.J0002 as tb2_J0002"
        SqlSelect &= ",tb2.J0003 as tb2_J0003"
        SqlSelect &= ",tb2.J0004 as tb2_J0004"
        SqlSelect &= ",tb2.J0040 as tb2_J0040"
        SqlSelect &= ",tb2.J0041 as tb2_J0041"
        SqlSelect &= ",tb2.J0044 as tb2_J0044"
        SqlSelect &= ",tb2.J0341 as tb2_J0341"
        SqlSelect &= ",tb2.J0641 as tb2_J0641"
        SqlSelect &= " from JISY07011 as tb1"
        ' The join matches year, prefecture and HCD, so each JISY07011 row is paired with every
        ' JISY07WK row of the same key, one per division.
        SqlSelect &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 sets the scope inside the SQL: 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps
        ' every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no row, and the function
        ' returns True without updating. tb2.DIV <= 9 caps the column suffix at 09, the highest
        ' listed above.
        SqlSelect &= " " _
            & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
            & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
            & " and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV <= 9  " _
            & " and  tb1.DIV = 03"

        Try
            Dr = db.ExecuteSql2(SqlSelect)
            If Dr.HasRows Then
                While Dr.Read

                    ' These direct assignments convert the fields to Decimal implicitly, so a null
                    ' value in the source row throws, and the Catch below rewraps it.
                    Dim J0041 As Decimal = Dr.Item("tb2_J0041")
                    ' J0044 goes through cm.Round with arguments 4 and 0 once. That same value is
                    ' stored and also used as the multiplier for all three product columns, so the
                    ' stored rate and the products agree.
                    Dim J0044 As Decimal = cm.Round(Dr.Item("tb2_J0044"), 4, 0)
                    Dim J0341 As Decimal = Dr.Item("tb2_J0341")
                    Dim J0641 As Decimal = Dr.Item("tb2_J0641")

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they stay unchanged. Text values have single quotes doubled before being
                    ' embedded in the literal.
                    SqlUpdate = "UPDATE JISY07011 SET "
                    SqlUpdate += " NENDO =  '" & Replace("" & Dr.Item("tb1_NENDO"), "'", "''") & "'"
                    SqlUpdate += ",TCD =  " & Dr.Item("tb1_TCD")
                    SqlUpdate += ",HCD =  " & Dr.Item("tb1_HCD")
                    SqlUpdate += ",DIV =  " & Dr.Item("tb1_DIV")
                    SqlUpdate += ",CHKKEY =  '" & Replace("" & Dr.Item("tb1_CHKKEY"), "'", "''") & "'"

                    ' idx comes from JISY07WK's DIV and selects the column set. With "d2", a DIV
                    ' of 3 gives the suffix 03, so J0001 lands in J200103 and J0041 in J204103.
                    Dim idx As Integer = Dr.Item("tb2_DIV")
                    SqlUpdate += ",J2001" & idx.ToString("d2") & "='" & Replace("" & Dr.Item("tb2_J0001"), "'", "''") & "'"
                    SqlUpdate += ",J2002" & idx.ToString("d2") & "='" & Replace("" & Dr.Item("tb2_J0002"), "'", "''") & "'"
                    SqlUpdate += ",J2003" & idx.ToString("d2") & "='" & Replace("" & Dr.Item("tb2_J0003"), "'", "''") & "'"
                    SqlUpdate += ",J2004" & idx.ToString("d2") & "='" & Replace("" & Dr.Item("tb2_J0004"), "'", "''") & "'"
                    SqlUpdate += ",J2040" & idx.ToString("d2") & "='" & Replace("" & Dr.Item("tb2_J0040"), "'", "''") & "'"
                    ' Numeric values are embedded without quotes, unlike the text columns above.
                    SqlUpdate += ",J2041" & idx.ToString("d2") & "=" & J0041
                    SqlUpdate += ",J2044" & idx.ToString("d2") & "=" & J0044
                    ' Each *45 column holds an amount times the rate. For example, J0041 = 100 and
                    ' J0044 = 0.1234 give 12.34, which is passed to cm.Round with arguments 0 and
                    ' 1 before storage. J2345 and J2645 follow the same pattern with J0341 and
                    ' J0641.
                    SqlUpdate += ",J2045" & idx.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)
                    SqlUpdate += ",J2341" & idx.ToString("d2") & "=" & J0341
                    SqlUpdate += ",J2345" & idx.ToString("d2") & "=" & cm.Round(J0341 * J0044, 0, 1)
                    SqlUpdate += ",J2641" & idx.ToString("d2") & "=" & J0641
                    SqlUpdate += ",J2645" & idx.ToString("d2") & "=" & cm.Round(J0641 * J0044, 0, 1)
                    ' When several JISY07WK divisions join to one PKSEQ, each update writes a
                    ' different column set of that same row.
                    SqlUpdate += " where PKSEQ = " & Dr.Item("tb1_PKSEQ") & ";"

                    ' Each update runs as soon as its row is read, while the reader is still open.
                    ' An exception midway stops the loop after the earlier updates have already
                    ' been issued.
                    db.ExecuteSql(SqlUpdate)

                End While
            End If
            ' Also reached when the query returns no rows.
            J060111更23 = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception, so callers can see which routine failed.
            Throw New Exception("J060111更23 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the error path, so the reader is closed either way.
            If Dr IsNot Nothing Then Dr.Dispose()
        End Try

    End Function


End Class
