' Rebuilds the seven numbered slots of the DIV 0 rows in JISY07022 for the year in gﾈﾝﾄﾞ and
' prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, covering either the one insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer
' whose 保険者マスタ SEL is 1, as gikbn1 chooses. J06021更32 blanks every slot of the matching rows.
' J06021更33 joins the same rows to JISY07WK and writes each work row into the slot named by that
' row's DIV. Both methods read with one query, then send one UPDATE per row keyed by PKSEQ, and
' both report failure only by throwing. Calling 更32 before 更33 leaves slots with no JISY07WK row
' blank or zero rather than holding older values.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsKousin


    '-- 自インスタンス --

    '---------------------------------------------------------------------
    ' J06021更32
    ' 機能      : 更正版作成
    ' 返り      : 成否
    '  gikbn1   : 0 生保プロ
    '           : 1 国保プロ
    '---------------------------------------------------------------------
    Public Function J06021更32(ByVal gikbn1 As Integer) As Boolean

        ' wstring holds the single SELECT; wstring1 is rebuilt from scratch as the UPDATE for each
        ' row read.
        Dim wstring As String
        Dim wstring1 As String
        Dim myReader As OdbcDataReader = Nothing
        ' Callers never see False, because the Catch below rethrows; the method either returns
        ' True or throws.
        J06021更32 = False

        ' Only PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY are read back below, although every slot
        ' column is selected under a tb1_ alias.
        wstring = "select "
        wstring = wstring & " tb1.PKSEQ as tb1_PKSEQ"
        wstring = wstring & ",tb1.NENDO as tb1_NENDO"
        wstring = wstring & ",tb1.TUKI as tb1_TUKI"
        wstring = wstring & ",tb1.TCD as tb1_TCD"
        wstring = wstring & ",tb1.HCD as tb1_HCD"
        wstring = wstring & ",tb1.DIV as tb1_DIV"
        wstring = wstring & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Slot columns are a group prefix plus a two-digit slot 01 to 07; groups J3001 to J3004
        ' and J3040 are treated as text, and J3041, J3044 and J3045 as numbers, matching how the
        ' UPDATEs fill them.
        wstring = wstring & ",tb1.J300101 as tb1_J300101"
        wstring = wstring & ",tb1.J300102 as tb1_J300102"
        wstring = wstring & ",tb1.J300103 as tb1_J300103"
        wstring = wstring & ",tb1.J300104 as tb1_J300104"
        wstring = wstring & ",tb1.J300105 as tb1_J300105"
        wstring = wstring & ",tb1.J300106 as tb1_J300106"
        wstring = wstring & ",tb1.J300107 as tb1_J300107"
        wstring = wstring & ",tb1.J300201 as tb1_J300201"
        wstring = wstring & ",tb1.J300202 as tb1_J300202"
        wstring = wstring & ",tb1.J300203 as tb1_J300203"
        wstring = wstring & ",tb1.J300204 as tb1_J300204"
        wstring = wstring & ",tb1.J300205 as tb1_J300205"
        wstring = wstring & ",tb1.J300206 as tb1_J300206"
        wstring = wstring & ",tb1.J300207 as tb1_J300207"
        wstring = wstring & ",tb1.J300301 as tb1_J300301"
        wstring = wstring & ",tb1.J300302 as tb1_J300302"
        wstring = wstring & ",tb1.J300303 as tb1_J300303"
        wstring = wstring & ",tb1.J300304 as tb1_J300304"
        wstring = wstring & ",tb1.J300305 as tb1_J300305"
        wstring = wstring & ",tb1.J300306 as tb1_J300306"
        wstring = wstring & ",tb1.J300307 as tb1_J300307"
        wstring = wstring & ",tb1.J300401 as tb1_J300401"
        wstring = wstring & ",tb1.J300402 as tb1_J300402"
        wstring = wstring & ",tb1.J300403 as tb1_J300403"
        wstring = wstring & ",tb1.J300404 as tb1_J300404"
        wstring = wstring & ",tb1.J300405 as tb1_J300405"
        wstring = wstring & ",tb1.J300406 as tb1_J300406"
        wstring = wstring & ",tb1.J300407 as tb1_J300407"
        wstring = wstring & ",tb1.J304001 as tb1_J304001"
        wstring = wstring & ",tb1.J304002 as tb1_J304002"
        wstring = wstring & ",tb1.J304003 as tb1_J304003"
        wstring = wstring & ",tb1.J304004 as tb1_J304004"
        wstring = wstring & ",tb1.J304005 as tb1_J304005"
        wstring = wstring & ",tb1.J304006 as tb1_J304006"
        wstring = wstring & ",tb1.J304007 as tb1_J304007"
        wstring = wstring & ",tb1.J304101 as tb1_J304101"
        wstring = wstring & ",tb1.J304102 as tb1_J304102"
        wstring = wstring & ",tb1.J304103 as tb1_J304103"
        wstring = wstring & ",tb1.J304104 as tb1_J304104"
        wstring = wstring & ",tb1.J304105 as tb1_J304105"
        wstring = wstring & ",tb1.J304106 as tb1_J304106"
        wstring = wstring & ",tb1.J304107 as tb1_J304107"
        wstring = wstring & ",tb1.J304401 as tb1_J304401"
        wstring = wstring & ",tb1.J304402 as tb1_J304402"
        wstring = wstring & ",tb1.J304403 as tb1_J304403"
        wstring = wstring & ",tb1.J304404 as tb1_J304404"
        wstring = wstring & ",tb1.J304405 as tb1_J304405"
        wstring = wstring & ",tb1.J304406 as tb1_J304406"
        wstring = wstring & ",tb1.J304407 as tb1_J304407"
        wstring = wstring & ",tb1.J304501 as tb1_J304501"
        wstring = wstring & ",tb1.J304502 as tb1_J304502"
        wstring = wstring & ",tb1.J304503 as tb1_J304503"
        wstring = wstring & ",tb1.J304504 as tb1_J304504"
        wstring = wstring & ",tb1.J304505 as tb1_J304505"
        wstring = wstring & ",tb1.J304506 as tb1_J304506"
        wstring = wstring & ",tb1.J304507 as tb1_J304507"
        wstring = wstring & " from JISY07022 as tb1"
        ' gikbn1 is pasted in as a literal so the database picks the branch. With 0 the text reads
        ' "(HCD = n and 0 = 0) or (... and 0= 1)", so only insurer n matches; with 1 only insurers
        ' whose 保険者マスタ row has SEL = 1 match; any other value matches nothing. The SEL subquery
        ' must yield at most one row per TCD/HCD or the database raises an error. DIV = 00
        ' compares with the number 0.
        wstring = wstring & " " &
            " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "  and " &
            " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" &
            " ( (select SEL from 保険者マスタ where " &
            " TCD = tb1.TCD " &
            " and  HCD = tb1.HCD" &
            ") " &
            " = 1  and   " & gikbn1.ToString & "= 1))" &
            "  and  tb1.DIV = 00 "

        Try
            ' The reader stays open while each UPDATE below runs against the same table.
            myReader = db.ExecuteSql2(wstring)

            ' With no matching rows nothing is written and the method still returns True.
            If myReader.HasRows Then
                Do Until Not myReader.Read

                    wstring1 = "UPDATE JISY07022 SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they stay as they were; CHKKEY has single quotes doubled to keep its
                    ' literal valid.
                    wstring1 += " NENDO = " & " '" & myReader("tb1_NENDO") & "'"
                    wstring1 += ",TCD =  " & myReader("tb1_TCD")
                    wstring1 += ",HCD =  " & myReader("tb1_HCD")
                    wstring1 += ",DIV =  " & myReader("tb1_DIV")
                    wstring1 += ",CHKKEY = " & " '" & myReader("tb1_CHKKEY").ToString.Replace("'", "''") & "'"
                    ' All 35 text slot columns (five groups times seven slots) are set to the
                    ' empty string.
                    wstring1 += ",J300101 = " & " ''"
                    wstring1 += ",J300102 = " & " ''"
                    wstring1 += ",J300103 = " & " ''"
                    wstring1 += ",J300104 = " & " ''"
                    wstring1 += ",J300105 = " & " ''"
                    wstring1 += ",J300106 = " & " ''"
                    wstring1 += ",J300107 = " & " ''"
                    wstring1 += ",J300201 = " & " ''"
                    wstring1 += ",J300202 = " & " ''"
                    wstring1 += ",J300203 = " & " ''"
                    wstring1 += ",J300204 = " & " ''"
                    wstring1 += ",J300205 = " & " ''"
                    wstring1 += ",J300206 = " & " ''"
                    wstring1 += ",J300207 = " & " ''"
                    wstring1 += ",J300301 = " & " ''"
                    wstring1 += ",J300302 = " & " ''"
                    wstring1 += ",J300303 = " & " ''"
                    wstring1 += ",J300304 = " & " ''"
                    wstring1 += ",J300305 = " & " ''"
                    wstring1 += ",J300306 = " & " ''"
                    wstring1 += ",J300307 = " & " ''"
                    wstring1 += ",J300401 = " & " ''"
                    wstring1 += ",J300402 = " & " ''"
                    wstring1 += ",J300403 = " & " ''"
                    wstring1 += ",J300404 = " & " ''"
                    wstring1 += ",J300405 = " & " ''"
                    wstring1 += ",J300406 = " & " ''"
                    wstring1 += ",J300407 = " & " ''"
                    wstring1 += ",J304001 = " & " ''"
                    wstring1 += ",J304002 = " & " ''"
                    wstring1 += ",J304003 = " & " ''"
                    wstring1 += ",J304004 = " & " ''"
                    wstring1 += ",J304005 = " & " ''"
                    wstring1 += ",J304006 = " & " ''"
                    wstring1 += ",J304007 = " & " ''"
                    ' All 21 numeric slot columns (three groups times seven slots) are set to 0.
                    wstring1 += ",J304101 =  " & 0
                    wstring1 += ",J304102 =  " & 0
                    wstring1 += ",J304103 =  " & 0
                    wstring1 += ",J304104 =  " & 0
                    wstring1 += ",J304105 =  " & 0
                    wstring1 += ",J304106 =  " & 0
                    wstring1 += ",J304107 =  " & 0
                    wstring1 += ",J304401 =  " & 0
                    wstring1 += ",J304402 =  " & 0
                    wstring1 += ",J304403 =  " & 0
                    wstring1 += ",J304404 =  " & 0
                    wstring1 += ",J304405 =  " & 0
                    wstring1 += ",J304406 =  " & 0
                    wstring1 += ",J304407 =  " & 0
                    wstring1 += ",J304501 =  " & 0
                    wstring1 += ",J304502 =  " & 0
                    wstring1 += ",J304503 =  " & 0
                    wstring1 += ",J304504 =  " & 0
                    wstring1 += ",J304505 =  " & 0
                    wstring1 += ",J304506 =  " & 0
                    wstring1 += ",J304507 =  " & 0
                    ' PKSEQ limits each statement to the row just read.
                    wstring1 +=
                        " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    ' Rows are updated one at a time as they are read, so an exception on a later
                    ' row stops the loop after earlier rows have already been sent.
                    db.ExecuteSql(wstring1)
                Loop
            End If

            ' Reached only after every selected row has had its UPDATE sent.
            J06021更32 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J06021更32 " & ex.Message, ex)

        Finally
            ' Runs on success and failure alike; the Nothing check covers ExecuteSql2 throwing
            ' before myReader is assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If

        End Try

    End Function

    '---------------------------------------------------------------------
    ' J06021更33
    ' 返り      : 成否
    '  gikbn1   : 0 生保プロ
    '           : 1 国保プロ
    '---------------------------------------------------------------------
    Public Function J06021更33(ByVal gikbn1 As Integer) As Boolean

        ' wl300 holds the work row's DIV, which picks the slot; wJ0041 and wJ0044 feed the J3041,
        ' J3044 and J3045 columns of that slot.
        Dim wstring As String
        Dim wstring1 As String
        Dim wl300 As Integer
        Dim wJ0041 As Decimal
        Dim wJ0044 As Decimal
        Dim myReader As OdbcDataReader = Nothing
        ' As in 更32, callers only ever see True, because failures are rethrown.
        J06021更33 = False

        wstring = "select "
        wstring = wstring & " tb1.PKSEQ as tb1_PKSEQ"
        wstring = wstring & ",tb1.NENDO as tb1_NENDO"
        wstring = wstring & ",tb1.TUKI as tb1_TUKI"
        wstring = wstring & ",tb1.TCD as tb1_TCD"
        wstring = wstring & ",tb1.HCD as tb1_HCD"
        wstring = wstring & ",tb1.DIV as tb1_DIV"
        wstring = wstring & ",tb1.CHKKEY as tb1_CHKKEY"
        wstring = wstring & ",tb1.J300101 as tb1_J300101"
        wstring = wstring & ",tb1.J300102 as tb1_J300102"
        wstring = wstring & ",tb1.J300103 as tb1_J300103"
        wstring = wstring & ",tb1.J300104 as tb1_J300104"
        wstring = wstring & ",tb1.J300105 as tb1_J300105"
        wstring = wstring & ",tb1.J300106 as tb1_J300106"
        wstring = wstring & ",tb1.J300107 as tb1_J300107"
        wstring = wstring & ",tb1.J300201 as tb1_J300201"
        wstring = wstring & ",tb1.J300202 as tb1_J300202"
        wstring = wstring & ",tb1.J300203 as tb1_J300203"
        wstring = wstring & ",tb1.J300204 as tb1_J300204"
        wstring = wstring & ",tb1.J300205 as tb1_J300205"
        wstring = wstring & ",tb1.J300206 as tb1_J300206"
        wstring = wstring & ",tb1.J300207 as tb1_J300207"
        wstring = wstring & ",tb1.J300301 as tb1_J300301"
        wstring = wstring & ",tb1.J300302 as tb1_J300302"
        wstring = wstring & ",tb1.J300303 as tb1_J300303"
        wstring = wstring & ",tb1.J300304 as tb1_J300304"
        wstring = wstring & ",tb1.J300305 as tb1_J300305"
        wstring = wstring & ",tb1.J300306 as tb1_J300306"
        wstring = wstring & ",tb1.J300307 as tb1_J300307"
        wstring = wstring & ",tb1.J300401 as tb1_J300401"
        wstring = wstring & ",tb1.J300402 as tb1_J300402"
        wstring = wstring & ",tb1.J300403 as tb1_J300403"
        wstring = wstring & ",tb1.J300404 as tb1_J300404"
        wstring = wstring & ",tb1.J300405 as tb1_J300405"
        wstring = wstring & ",tb1.J300406 as tb1_J300406"
        wstring = wstring & ",tb1.J300407 as tb1_J300407"
        wstring = wstring & ",tb1.J304001 as tb1_J304001"
        wstring = wstring & ",tb1.J304002 as tb1_J304002"
        wstring = wstring & ",tb1.J304003 as tb1_J304003"
        wstring = wstring & ",tb1.J304004 as tb1_J304004"
        wstring = wstring & ",tb1.J304005 as tb1_J304005"
        wstring = wstring & ",tb1.J304006 as tb1_J304006"
        wstring = wstring & ",tb1.J304007 as tb1_J304007"
        wstring = wstring & ",tb1.J304101 as tb1_J304101"
        wstring = wstring & ",tb1.J304102 as tb1_J304102"
        wstring = wstring & ",tb1.J304103 as tb1_J304103"
        wstring = wstring & ",tb1.J304104 as tb1_J304104"
        wstring = wstring & ",tb1.J304105 as tb1_J304105"
        wstring = wstring & ",tb1.J304106 as tb1_J304106"
        wstring = wstring & ",tb1.J304107 as tb1_J304107"
        wstring = wstring & ",tb1.J304401 as tb1_J304401"
        wstring = wstring & ",tb1.J304402 as tb1_J304402"
        wstring = wstring & ",tb1.J304403 as tb1_J304403"
        wstring = wstring & ",tb1.J304404 as tb1_J304404"
        wstring = wstring & ",tb1.J304405 as tb1_J304405"
        wstring = wstring & ",tb1.J304406 as tb1_J304406"
        wstring = wstring & ",tb1.J304407 as tb1_J304407"
        wstring = wstring & ",tb1.J304501 as tb1_J304501"
        wstring = wstring & ",tb1.J304502 as tb1_J304502"
        wstring = wstring & ",tb1.J304503 as tb1_J304503"
        wstring = wstring & ",tb1.J304504 as tb1_J304504"
        wstring = wstring & ",tb1.J304505 as tb1_J304505"
        wstring = wstring & ",tb1.J304506 as tb1_J304506"
        wstring = wstring & ",tb1.J304507 as tb1_J304507"

        ' The work table supplies the slot number in DIV, four text values J0001 to J0004 plus
        ' J0040, and the two numbers J0041 and J0044.
        wstring = wstring & ",tb2.DIV as tb2_DIV"
        wstring = wstring & ",tb2.J0001 as tb2_J0001"
        wstring = wstring & ",tb2.J0002 as tb2_J0002"
        wstring = wstring & ",tb2.J0003 as tb2_J0003"
        wstring = wstring & ",tb2.J0004 as tb2_J0004"
        wstring = wstring & ",tb2.J0040 as tb2_J0040"
        wstring = wstring & ",tb2.J0041 as tb2_J0041"
        wstring = wstring & ",tb2.J0044 as tb2_J0044"

        wstring = wstring & " from JISY07022 as tb1"
        ' Each JISY07022 row comes back once per matching work row, so a DIV 0 row with three
        ' JISY07WK rows is updated three times, each time filling a different slot.
        wstring = wstring & " inner join JISY07WK as tb2 on " &
            "tb1.NENDO =  " & "tb2.NENDO " &
            "and tb1.TCD =  " & "tb2.TCD " &
            "and tb1.HCD =  " & "tb2.HCD"
        ' The same year, prefecture, insurer and gikbn1 filter as 更32 applies, with the join keys
        ' repeated. tb2.DIV <= 7 keeps the slot suffix at or below 07, the highest slot the
        ' columns have.
        wstring = wstring & " " &
            " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "  and " &
            " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" &
            " ( (select SEL from 保険者マスタ where " &
            " TCD = tb1.TCD " &
            " and  HCD = tb1.HCD" &
            ") " &
            " = 1  and   " & gikbn1.ToString & "= 1))" &
            " and " &
            " tb1.NENDO = tb2.NENDO " &
            " and " &
            " tb1.TCD = tb2.TCD " &
            " and " &
            " tb1.HCD = tb2.HCD " &
            " and  tb1.DIV = 00" &
            " and tb2.DIV <= 7"

        Try
            myReader = db.ExecuteSql2(wstring)

            ' With no joined rows nothing is written and True is still returned.
            If myReader.HasRows Then
                Do Until Not myReader.Read
                    ' wJ0041 is used as read. wJ0044 is first passed through cm.Round with 4 and
                    ' 0, so both the stored J3044 value and the J3045 product use that result.
                    wJ0041 = myReader("tb2_J0041")
                    wJ0044 = cm.Round(myReader("tb2_J0044"), 4, 0)

                    wstring1 = "UPDATE JISY07022 SET "

                    wstring1 += " NENDO = " & " '" & myReader("tb1_NENDO") & "'"
                    wstring1 += ",TCD =  " & myReader("tb1_TCD")
                    wstring1 += ",HCD =  " & myReader("tb1_HCD")
                    wstring1 += ",DIV =  " & myReader("tb1_DIV")
                    wstring1 += ",CHKKEY = " & " '" & myReader("tb1_CHKKEY").ToString.Replace("'", "''") & "'"

                    ' "d2" pads the slot number to two digits; for example DIV 3 gives "03", so
                    ' this statement sets J300103 through J304503 and leaves the other six slots
                    ' untouched.
                    wl300 = myReader("tb2_DIV")

                    ' Text values are quoted, with embedded single quotes doubled.
                    wstring1 += ",J3001" & wl300.ToString("d2") & "='" & myReader("tb2_J0001").ToString.Replace("'", "''") & "'"
                    wstring1 += ",J3002" & wl300.ToString("d2") & "='" & myReader("tb2_J0002").ToString.Replace("'", "''") & "'"
                    wstring1 += ",J3003" & wl300.ToString("d2") & "='" & myReader("tb2_J0003").ToString.Replace("'", "''") & "'"
                    wstring1 += ",J3004" & wl300.ToString("d2") & "='" & myReader("tb2_J0004").ToString.Replace("'", "''") & "'"
                    wstring1 += ",J3040" & wl300.ToString("d2") & "='" & myReader("tb2_J0040").ToString.Replace("'", "''") & "'"
                    ' Numeric values are concatenated unquoted in their default string form.
                    wstring1 = wstring1 + ",J3041" & wl300.ToString("d2") & "=" & wJ0041
                    wstring1 = wstring1 + ",J3044" & wl300.ToString("d2") & "=" & wJ0044
                    ' The J3045 slot gets J0041 times the rounded J0044, passed through cm.Round
                    ' with 0 and 1; for example 10 and 1.5 give 15 before that call.
                    wstring1 = wstring1 + ",J3045" & wl300.ToString("d2") & "=" & cm.Round(wJ0041 * wJ0044, 0, 1)

                    ' The PKSEQ of the tb1 row is used, so repeated joins hit the same JISY07022
                    ' row again.
                    wstring1 +=
                        " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"


                    ' If two work rows share NENDO, TCD, HCD and DIV, the one read later
                    ' overwrites the earlier one's slot.
                    db.ExecuteSql(wstring1)

                Loop
            End If


            ' Reached only after an UPDATE has been sent for every joined row.
            J06021更33 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J06021更33 " & ex.Message, ex)

        Finally
            ' Runs on success and failure alike; the Nothing check covers the query failing before
            ' myReader is assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If

        End Try

    End Function


End Class
