' Clears and rebuilds summary rows in JISY10公 for the year held in gﾈﾝﾄﾞ. J09001公集0 and J09002公集0
' wipe that year's DIV 00 and DIV 01 rows. J09001公集1 sums JISY10 rows for one TCD, adds values
' looked up through Refer2 in JISY06公 and the JISY081公 tables, and writes a single row with HCD
' 999. All three read the shared fields gﾈﾝﾄﾞ, gdiv, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, send SQL
' text through db, and rethrow any failure with the function name in front of the message.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsSumm
    ''' <summary>
    ''' Deletes every JISY10公 row for the year with DIV 00, whatever its TCD or HCD.
    ''' </summary>
    Public Function J09001公集0() As Boolean

        ' The False start value is never returned, because any failure throws instead, so a caller
        ' sees either True or an exception.
        J09001公集0 = False

        Dim strSQL As String

        strSQL = "  Delete From JISY10公 as tb1 "
        ' The year goes in quoted while DIV 00 is an unquoted numeric literal, so the database
        ' compares DIV with the number zero.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  DIV = 00 " '年度 

        Try
            db.ExecuteSql(strSQL)

            J09001公集0 = True

            Exit Function

        Catch ex As Exception
            ' The original exception is kept as InnerException, so the database error stays
            ' available beneath the function-name prefix.
            Throw New Exception("J09001公集0 " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds the HCD 999 total row for the current year, TCD and gdiv. It sums member rows,
    ''' combines those sums with Refer2 lookups, deletes any old total row and inserts the new one,
    ''' returning True on success.
    ''' </summary>
    Public Function J09001公集1() As Boolean
        Dim Reader As OdbcDataReader = Nothing

        J09001公集1 = False

        Dim strSQL As String
        Dim strSELECT As String
        Dim strINSERT As String

        '市町案分金額
        Dim pJ0081 = Refer2("JISY10公", "J0081", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " and div = " & gdiv, "")
        'チェックキー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '全体版用削除
        strSQL = "delete from JISY10公"
        ' Only built here; it runs further down. HCD 999 matches the value the insert writes, so
        ' each run replaces the earlier total row for the same year, TCD and DIV.
        strSQL &= " where nendo = '" & gﾈﾝﾄﾞ & "'" & " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & " and div = " & gdiv & ";"

        '前処理 
        'JISY10()に初期設定レコードを作成する 
        strSELECT = "select "
        strSELECT &= " NENDO as tb1_NENDO "
        strSELECT &= ",TCD   as tb1_TCD "
        strSELECT &= ",sum(J0111) as tb1_J0111"
        strSELECT &= ",sum(J0121) as tb1_J0121"
        strSELECT &= ",sum(J0161) as tb1_J0161"
        strSELECT &= ",sum(J0211) as tb1_J0211"
        strSELECT &= ",sum(J0221) as tb1_J0221"
        strSELECT &= ",sum(J0261) as tb1_J0261"
        strSELECT &= ",sum(J0311) as tb1_J0311"
        strSELECT &= ",sum(J0321) as tb1_J0321"
        strSELECT &= ",sum(J0361) as tb1_J0361"
        strSELECT &= ",sum(J0411) as tb1_J0411"
        strSELECT &= ",sum(J0421) as tb1_J0421"
        strSELECT &= ",sum(J0461) as tb1_J0461"
        strSELECT &= ",sum(J0511) as tb1_J0511"
        strSELECT &= ",sum(J0521) as tb1_J0521"
        strSELECT &= " from JISY10 as tb1"
        ' Both NENDO and TCD are fixed and are also the grouping keys, so the query yields at most
        ' one row. If no member qualifies, the grouping produces no row at all rather than a row
        ' of nulls. HCD 001–299 compare as numbers, so the leading zeros have no effect. The
        ' subquery admits a member only when its 報告マスタ row has J_ADD = 1.
        strSELECT &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 001 and 299 " & " and  tb1.DIV = 00 " & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1" & " group by nendo, tcd;"
        Try

            ' The delete runs only after pJ0081 has been read from the existing row and the sums
            ' below have been read, so the previous apportioned amount carries into the new row;
            ' reversing the order would lose it.
            Reader = db.ExecuteSql2(strSELECT)

            ' With no matching members nothing is inserted, yet the old row is still deleted and
            ' the function still returns True.
            If Reader.HasRows() = True Then
                ' A single Read is enough because the grouping returns at most one row.
                Reader.Read()
                ' Each _zen value is the DIV 00 figure minus the DIV 01 figure for the same key.
                ' For example, 500 and 120 give 380.
                Dim wJ0151_4_zen = Refer2("JISY06公", "J0151-J0154", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") - Refer2("JISY06公", "J0151-J0154", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")
                Dim wJ0162_zen = Refer2("JISY06公", "J0162", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") - Refer2("JISY06公", "J0162", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")

                ' CDec throws on DBNull, so a summed column that comes back null ends in the Catch
                ' below.
                Dim wJ0111 = CDec(Reader("tb1_J0111"))
                Dim wJ0121 = CDec(Reader("tb1_J0121"))
                ' The J0193 lookups go through cm.Round with 8, 0. Their paired J0192 lookups are
                ' used as returned.
                Dim pJ0193_1 = cm.Round(Refer2("JISY081公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim pJ0192_1 = Refer2("JISY081公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                Dim wJ0161 = CDec(Reader("tb1_J0161"))
                Dim wJ0211 = CDec(Reader("tb1_J0211"))
                Dim wJ0221 = CDec(Reader("tb1_J0221"))
                Dim pJ0193_2 = cm.Round(Refer2("JISY0812公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim pJ0192_2 = Refer2("JISY0812公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                Dim wJ0261 = CDec(Reader("tb1_J0261"))
                Dim wJ0311 = CDec(Reader("tb1_J0311"))
                Dim wJ0321 = CDec(Reader("tb1_J0321"))
                Dim pJ0193_3 = cm.Round(Refer2("JISY0813公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim pJ0192_3 = Refer2("JISY0813公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                Dim wJ0361 = CDec(Reader("tb1_J0361"))
                Dim wJ0411 = CDec(Reader("tb1_J0411"))
                Dim wJ0421 = CDec(Reader("tb1_J0421"))
                Dim pJ0193_4 = cm.Round(Refer2("JISY0814公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim pJ0192_4 = Refer2("JISY0814公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                Dim wJ0461 = CDec(Reader("tb1_J0461"))
                Dim wJ0511 = CDec(Reader("tb1_J0511"))
                Dim wJ0521 = CDec(Reader("tb1_J0521"))

                ' Takes 32 percent of each summed J??61 value before passing it to cm.Round with
                ' 0, 1. For example, 1234 gives 394.88 as the argument.
                Dim JuridicalControl1 = cm.Round(wJ0161 * 32 / 100, 0, 1)
                Dim JuridicalControl2 = cm.Round(wJ0261 * 32 / 100, 0, 1)
                Dim JuridicalControl3 = cm.Round(wJ0361 * 32 / 100, 0, 1)
                Dim JuridicalControl4 = cm.Round(wJ0461 * 32 / 100, 0, 1)

                ' wJ0561 adds the four J0192 lookups without rounding.
                Dim wJ0531 = wJ0511 + wJ0521
                Dim wJ0561 = pJ0192_1 + pJ0192_2 + pJ0192_3 + pJ0192_4

                ' Values are matched to these columns purely by position, so adding or removing a
                ' column means changing the values list at the same place.
                strINSERT = "insert into JISY10公("
                strINSERT &= "  NENDO"
                strINSERT &= " ,TUKI"
                strINSERT &= " ,TCD"
                strINSERT &= " ,HCD"
                strINSERT &= " ,DIV"
                strINSERT &= " ,CHKKEY"
                strINSERT &= " ,J0051"
                strINSERT &= " ,J0061"
                strINSERT &= " ,J0071"
                strINSERT &= " ,J0081"
                strINSERT &= " ,J0082"
                strINSERT &= " ,J0111"
                strINSERT &= " ,J0121"
                strINSERT &= " ,J0131"
                strINSERT &= " ,J0132"
                strINSERT &= " ,J0133"
                strINSERT &= " ,J0161"
                strINSERT &= " ,J0162"
                strINSERT &= " ,J0211"
                strINSERT &= " ,J0221"
                strINSERT &= " ,J0231"
                strINSERT &= " ,J0232"
                strINSERT &= " ,J0233"
                strINSERT &= " ,J0261"
                strINSERT &= " ,J0262"
                strINSERT &= " ,J0311"
                strINSERT &= " ,J0321"
                strINSERT &= " ,J0331"
                strINSERT &= " ,J0332"
                strINSERT &= " ,J0333"
                strINSERT &= " ,J0361"
                strINSERT &= " ,J0362"
                strINSERT &= " ,J0411"
                strINSERT &= " ,J0421"
                strINSERT &= " ,J0431"
                strINSERT &= " ,J0432"
                strINSERT &= " ,J0433"
                strINSERT &= " ,J0461"
                strINSERT &= " ,J0462"
                strINSERT &= " ,J0511"
                strINSERT &= " ,J0521"
                strINSERT &= " ,J0531"
                strINSERT &= " ,J0532"
                strINSERT &= " ,J0533"
                strINSERT &= " ,J0561"
                strINSERT &= " ,J0562"
                strINSERT &= " ,SEL"
                strINSERT &= " ,CDATE"
                strINSERT &= ")"
                strINSERT &= " values("
                ' Each value is joined straight into the SQL text. NENDO and CHKKEY are quoted,
                ' and TUKI is written as null.
                strINSERT += "" & " '" & Reader("tb1_NENDO") & "'"
                strINSERT &= ",null"
                strINSERT += "," & Reader("tb1_TCD")
                strINSERT &= "," & 999
                strINSERT &= "," & gdiv
                strINSERT &= ",'" & gchkkey & "'"
                strINSERT &= "," & wJ0151_4_zen
                strINSERT &= "," & wJ0162_zen
                strINSERT &= "," & wJ0151_4_zen + wJ0162_zen
                strINSERT &= "," & pJ0081
                ' J0082 is half of J0081 passed to cm.Round with 0, 1. For example, 1001 gives
                ' 500.5 as the argument.
                strINSERT &= "," & cm.Round(pJ0081 * 1 / 2, 0, 1)
                strINSERT &= "," & wJ0111
                strINSERT &= "," & wJ0121
                ' In VB, + binds tighter than &, so the two Decimals are added first. 100 and 50
                ' write ",150", not ",10050".
                strINSERT &= "," & wJ0111 + wJ0121
                strINSERT &= "," & pJ0193_1
                strINSERT &= "," & pJ0192_1
                strINSERT &= "," & wJ0161
                strINSERT &= "," & JuridicalControl1
                strINSERT &= "," & wJ0211
                strINSERT &= "," & wJ0221
                strINSERT &= "," & wJ0211 + wJ0221
                strINSERT &= "," & pJ0193_2
                strINSERT &= "," & pJ0192_2
                strINSERT &= "," & wJ0261
                strINSERT &= "," & JuridicalControl2
                strINSERT &= "," & wJ0311
                strINSERT &= "," & wJ0321
                strINSERT &= "," & wJ0311 + wJ0321
                strINSERT &= "," & pJ0193_3
                strINSERT &= "," & pJ0192_3
                strINSERT &= "," & wJ0361
                strINSERT &= "," & JuridicalControl3
                strINSERT &= "," & wJ0411
                strINSERT &= "," & wJ0421
                strINSERT &= "," & wJ0411 + wJ0421
                strINSERT &= "," & pJ0193_4
                strINSERT &= "," & pJ0192_4
                strINSERT &= "," & wJ0461
                strINSERT &= "," & JuridicalControl4
                strINSERT &= "," & wJ0511
                strINSERT &= "," & wJ0521
                strINSERT &= "," & wJ0531
                ' J0532 is 0 when wJ0531 is 0, which avoids dividing by zero. Otherwise it is
                ' wJ0561 / wJ0531 through cm.Round with 8, 0. For example, 300 / 1200 gives 0.25.
                strINSERT &= "," & If(wJ0531 = 0, 0, cm.Round(wJ0561 / wJ0531, 8, 0))
                ' By position, wJ0561 lands in column J0533. Column J0561 takes the next value,
                ' the total of the four J??61 sums.
                strINSERT &= "," & wJ0561
                strINSERT &= "," & wJ0161 + wJ0261 + wJ0361 + wJ0461
                ' Fills J0562 with the total of the four 32 percent amounts. SEL is then fixed at
                ' 0.
                strINSERT &= "," & JuridicalControl1 + JuridicalControl2 + JuridicalControl3 + JuridicalControl4
                strINSERT &= "," & 0
                ' Now is turned into text using the current culture and quoted. The database must
                ' be able to parse that format as a date.
                strINSERT &= ",'" & Now & "'"
                strINSERT &= ");"
                ' The old total row is removed just before the insert, so a rerun does not leave
                ' two HCD 999 rows for the same key.
                db.ExecuteSql(strSQL)
                db.ExecuteSql(strINSERT)
            Else
                db.ExecuteSql(strSQL)
            End If

            ' Reached after either branch, so True does not tell the caller whether a row was
            ' inserted.
            J09001公集1 = True

        Catch ex As Exception
            Throw New Exception("J09001公集1 " & ex.Message, ex)
        Finally
            ' Reader starts as Nothing, so if ExecuteSql2 throws there is nothing to dispose.
            ' Otherwise the reader is released on both success and failure.
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Same as J09001公集0, except it deletes the year's DIV 01 rows.
    ''' </summary>
    Public Function J09002公集0() As Boolean

        J09002公集0 = False

        Dim strSQL As String

        strSQL = "  Delete From JISY10公 As tb1 "
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  DIV = 01 " '年度 

        Try
            db.ExecuteSql(strSQL)

            J09002公集0 = True

            Exit Function
        Catch ex As Exception
            Throw New Exception("J09002公集0 " & ex.Message, ex)
        End Try
    End Function
End Class
