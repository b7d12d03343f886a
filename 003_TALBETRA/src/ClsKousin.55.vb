' Two per-row maintenance steps, both limited to the year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' filtered the same way by gikbn1. With gikbn1 = 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with
' gikbn1 = 1 every insurer whose 保険者マスタ row has SEL = 1 is taken. J060114更41 empties the work
' table JISY07WK and refills it from JISY08F41 rows with DIV 1 to 18, adding amounts from each
' row's partner at DIV+18 and from JISY08KF741 through Refer2. J060114更42 blanks or zeroes the
' J4xxxxx columns of each matching DIV 12 row in JISY07012 by its PKSEQ. Both build SQL by
' concatenation, walk an OdbcDataReader, send one statement per row to db.ExecuteSql, and either
' return True or throw with the method name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 市毎１(1/2)
    ''' </summary>
    Public Function J060114更41(ByVal gikbn1 As Integer) As Boolean
        ' Declared Nothing before the Try so the Finally block can test it even when the query
        ' itself throws.
        Dim wData As OdbcDataReader = Nothing
        Dim wSQL As String
        Dim wUPDSQL As String

        ' The result stays False only until the loop ends; every failure leaves by the rethrow in
        ' the Catch, so a normal return from this method is always True.
        J060114更41 = False

        ' The whole work table is cleared, not just the rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. This
        ' runs outside the Try, so an error here propagates without the method-name prefix. If a
        ' later insert fails, the rows already inserted stay in the table.
        db.ExecuteSql("Delete From JISY07WK")


        '基金用実施主体実態
        wSQL = "select "
        wSQL = wSQL & " tb1.NENDO as tb1_NENDO"
        wSQL = wSQL & ",tb1.TUKI as tb1_TUKI"
        wSQL = wSQL & ",tb1.TCD as tb1_TCD"
        wSQL = wSQL & ",tb1.HCD as tb1_HCD"
        wSQL = wSQL & ",tb1.DIV as tb1_DIV"
        wSQL = wSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        wSQL = wSQL & ",tb1.J0001 as tb1_J0001"
        wSQL = wSQL & ",tb1.J0002 as tb1_J0002"
        wSQL = wSQL & ",tb1.J0003 as tb1_J0003"
        wSQL = wSQL & ",tb1.J0004 as tb1_J0004"
        wSQL = wSQL & ",tb1.J0010 as tb1_J0010"
        wSQL = wSQL & ",tb1.J0017 as tb1_J0017"
        wSQL = wSQL & ",tb1.J0011 as tb1_J0011"
        wSQL = wSQL & ",tb1.J0014 as tb1_J0014"
        wSQL = wSQL & " from JISY08F41 as tb1"
        ' The year is compared as quoted text, while TCD and HCD on the next lines are compared as
        ' unquoted numbers.
        wSQL = wSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        wSQL = wSQL & " and "
        wSQL = wSQL & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        wSQL = wSQL & " and "
        ' When gikbn1 is 0, only this branch can match. When it is 1, only the 保険者マスタ branch can
        ' match. Any other value matches no rows, and the method inserts nothing.
        wSQL = wSQL & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and "
        wSQL = wSQL & "  " & gikbn1.ToString & " = 0) or ( "
        ' A row with no 保険者マスタ entry gives NULL here, and NULL = 1 is not true, so such insurers
        ' are skipped in the gikbn1 = 1 mode.
        wSQL = wSQL & "(select SEL from 保険者マスタ where "
        wSQL = wSQL & " TCD" & " = tb1.TCD "
        wSQL = wSQL & " and "
        wSQL = wSQL & " HCD" & " = tb1.HCD" & ")"
        wSQL = wSQL & "  = 1  and "
        wSQL = wSQL & "  " & gikbn1.ToString & "= 1" & "))"
        ' Rows with an empty J0010 are excluded because J0010 is copied into J0040 below. HCD is
        ' limited to 300 through 887 inclusive in both modes.
        wSQL = wSQL & "  and  tb1.J0010<>''  and  tb1.HCD between 300 and 887"
        ' The literal 01 is the number 1, so this keeps DIV 1 to 18. Each of these rows has a
        ' partner row at DIV+18, which is 19 to 36.
        wSQL = wSQL & "  and  tb1.DIV between 01 and 18"
        wSQL = wSQL & "  and "
        wSQL = wSQL & " (tb1.J0011<>0  or "
        ' A row also qualifies when its own J0011 is 0 but its partner's J0011 is not. For
        ' example, a DIV 3 row with J0011 = 0 is kept if the DIV 21 row of the same year,
        ' prefecture and insurer has a nonzero J0011. If there is no partner row, the subquery
        ' yields NULL, which does not satisfy <>0.
        wSQL = wSQL & " ( (select J0011 from JISY08F41"
        wSQL = wSQL & " where  NENDO"
        wSQL = wSQL & " = tb1.NENDO "
        wSQL = wSQL & " and  TCD"
        wSQL = wSQL & " = tb1.TCD "
        wSQL = wSQL & " and  HCD"
        wSQL = wSQL & " = tb1.HCD "
        wSQL = wSQL & " and  DIV"
        wSQL = wSQL & " = tb1.DIV+18)"
        wSQL = wSQL & " <>0)) "

        Try
            ' Each insert is sent through db.ExecuteSql while this reader is still open and being
            ' read.
            wData = db.ExecuteSql2(wSQL)
            ' With no matching rows the loop is skipped, JISY07WK stays empty after the delete,
            ' and the method still returns True.
            If wData.HasRows = True Then
                Do While wData.Read
                    ' The insert writes 20 columns. The values below must stay in exactly this
                    ' column order, because they are matched by position only.
                    wUPDSQL = "insert into JISY07WK("
                    wUPDSQL = wUPDSQL & "  NENDO"
                    wUPDSQL = wUPDSQL & " ,TUKI"
                    wUPDSQL = wUPDSQL & " ,TCD"
                    wUPDSQL = wUPDSQL & " ,HCD"
                    wUPDSQL = wUPDSQL & " ,DIV"
                    wUPDSQL = wUPDSQL & " ,CHKKEY"
                    wUPDSQL = wUPDSQL & " ,J0001"
                    wUPDSQL = wUPDSQL & " ,J0002"
                    wUPDSQL = wUPDSQL & " ,J0003"
                    wUPDSQL = wUPDSQL & " ,J0004"
                    wUPDSQL = wUPDSQL & " ,J0040"
                    wUPDSQL = wUPDSQL & " ,J0041"
                    wUPDSQL = wUPDSQL & " ,J0042"
                    wUPDSQL = wUPDSQL & " ,J0044"
                    wUPDSQL = wUPDSQL & " ,J0045"
                    wUPDSQL = wUPDSQL & " ,J0341"
                    wUPDSQL = wUPDSQL & " ,J0345"
                    wUPDSQL = wUPDSQL & " ,J0641"
                    wUPDSQL = wUPDSQL & " ,J0645"
                    wUPDSQL = wUPDSQL & " ,J0041SORT"
                    wUPDSQL = wUPDSQL & ")"

                    wUPDSQL = wUPDSQL & " values("
                    wUPDSQL = wUPDSQL & " '" & wData.Item("tb1_NENDO") & "'"

                    ' Only TUKI is checked for DBNull; a null is written as the bare keyword null,
                    ' and any other value is written as quoted text.
                    wUPDSQL = wUPDSQL & "," & IIf(IsDBNull(wData.Item("tb1_TUKI")), "null", "'" & wData.Item("tb1_TUKI") & "'")
                    wUPDSQL = wUPDSQL & "," & wData.Item("tb1_TCD").ToString
                    wUPDSQL = wUPDSQL & "," & wData.Item("tb1_HCD").ToString
                    ' DIV is written quoted here, but it is used unquoted inside the Refer2
                    ' conditions below.
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_DIV") & "'"
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_CHKKEY") & "'"
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_J0001") & "'"
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_J0002") & "'"
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_J0003") & "'"
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_J0004") & "'"
                    ' The source column J0010 goes into the work table's J0040 column.
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_J0010") & "'"


                    ' This value goes into J0041. It is the sum of two Refer2 calls on JISY08KF741
                    ' with KBN '741A', one for this DIV and one for DIV+18. Because + binds
                    ' tighter than &, the expression DIV + 18 is worked out before it is joined
                    ' into the condition, so DIV 5 gives "DIV = 23". The whole sum is likewise
                    ' computed before it is appended after the comma.
                    wUPDSQL = wUPDSQL & "," & Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & wData.Item("tb1_NENDO") & "' And TCD = " & wData.Item("tb1_TCD") & " And HCD = " & wData.Item("tb1_HCD") & " And DIV = " & wData.Item("tb1_DIV") & " And KBN = '741A'", "") + _
                                                             Refer2("JISY08KF741", "J0011-J0014", "NENDO = '" & wData.Item("tb1_NENDO") & "' And TCD = " & wData.Item("tb1_TCD") & " And HCD = " & wData.Item("tb1_HCD") & " And DIV = " & wData.Item("tb1_DIV") + 18 & " And KBN = '741A'", "") + 0
                    ' J0042 is always 0 on insert.
                    wUPDSQL = wUPDSQL & ",0"
                    ' J0017 goes into J0044. The + 0 is evaluated before the & joins, so a value
                    ' that comes back as text such as "07" is turned into the number 7 and written
                    ' as '7'.
                    wUPDSQL = wUPDSQL & ",'" & wData.Item("tb1_J0017") + 0 & "'"
                    ' The five zeros from here fill J0045, J0341, J0345, J0641 and J0645, in that
                    ' order.
                    wUPDSQL = wUPDSQL & ",0"
                    wUPDSQL = wUPDSQL & ",0"
                    wUPDSQL = wUPDSQL & ",0"
                    wUPDSQL = wUPDSQL & ",0"
                    wUPDSQL = wUPDSQL & ",0"
                    ' This value goes into J0041SORT. It is this row's J0011 minus J0014, plus the
                    ' Refer2 result for the partner row at DIV+18 in JISY08F41. For example, J0011
                    ' = 10, J0014 = 3 and a partner result of 4 give 11. The arithmetic completes
                    ' before the result is appended.
                    wUPDSQL = wUPDSQL & "," & wData.Item("tb1_J0011") - wData.Item("tb1_J0014") + Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & wData.Item("tb1_NENDO") & "' And TCD = " & wData.Item("tb1_TCD") & " And HCD = " & wData.Item("tb1_HCD") & " And DIV = " & wData.Item("tb1_DIV") + 18, "") + 0

                    wUPDSQL = wUPDSQL & ");"

                    ' One insert is issued per source row, and there is no transaction around the
                    ' loop.
                    db.ExecuteSql(wUPDSQL)

                Loop
            End If

            J060114更41 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so the caller can tell which step failed.
            Throw New Exception("J060114更41 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the failure path.
            If wData IsNot Nothing Then wData.Dispose()
        End Try


    End Function


    ''' <summary>
    ''' 市毎１(2/2)の受診券枚数FROM給付管理情報（市毎１（２/２））の給管更新日時
    ''' </summary>
    Public Function J060114更42(ByVal gikbn1 As Integer) As Boolean
        ' Same Nothing-before-Try pattern as J060114更41, so the Finally check is valid on every
        ' path.
        Dim wData As OdbcDataReader = Nothing
        Dim wSQL As String
        Dim wUPDSQL As String

        ' As in J060114更41, a normal return is always True, and failures surface only as
        ' exceptions.
        J060114更42 = False

        '基金用実施主体実態
        wSQL = "select "
        ' PKSEQ is read so that each UPDATE below can target exactly one row.
        wSQL = wSQL & " tb1.PKSEQ as tb1_PKSEQ"
        wSQL = wSQL & ",tb1.NENDO as tb1_NENDO"
        wSQL = wSQL & ",tb1.TUKI as tb1_TUKI"
        wSQL = wSQL & ",tb1.TCD as tb1_TCD"
        wSQL = wSQL & ",tb1.HCD as tb1_HCD"
        wSQL = wSQL & ",tb1.DIV as tb1_DIV"
        wSQL = wSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        wSQL = wSQL & ",tb1.J400101 as tb1_J400101"
        wSQL = wSQL & ",tb1.J400102 as tb1_J400102"
        wSQL = wSQL & ",tb1.J400103 as tb1_J400103"
        wSQL = wSQL & ",tb1.J400104 as tb1_J400104"
        wSQL = wSQL & ",tb1.J400105 as tb1_J400105"
        wSQL = wSQL & ",tb1.J400106 as tb1_J400106"
        wSQL = wSQL & ",tb1.J400107 as tb1_J400107"
        wSQL = wSQL & ",tb1.J400201 as tb1_J400201"
        wSQL = wSQL & ",tb1.J400202 as tb1_J400202"
        wSQL = wSQL & ",tb1.J400203 as tb1_J400203"
        wSQL = wSQL & ",tb1.J400204 as tb1_J400204"
        wSQL = wSQL & ",tb1.J400205 as tb1_J400205"
        wSQL = wSQL & ",tb1.J400206 as tb1_J400206"
        wSQL = wSQL & ",tb1.J400207 as tb1_J400207"
        wSQL = wSQL & ",tb1.J400301 as tb1_J400301"
        wSQL = wSQL & ",tb1.J400302 as tb1_J400302"
        wSQL = wSQL & ",tb1.J400303 as tb1_J400303"
        wSQL = wSQL & ",tb1.J400304 as tb1_J400304"
        wSQL = wSQL & ",tb1.J400305 as tb1_J400305"
        wSQL = wSQL & ",tb1.J400306 as tb1_J400306"
        wSQL = wSQL & ",tb1.J400307 as tb1_J400307"
        wSQL = wSQL & ",tb1.J400401 as tb1_J400401"
        wSQL = wSQL & ",tb1.J400402 as tb1_J400402"
        wSQL = wSQL & ",tb1.J400403 as tb1_J400403"
        wSQL = wSQL & ",tb1.J400404 as tb1_J400404"
        wSQL = wSQL & ",tb1.J400405 as tb1_J400405"
        wSQL = wSQL & ",tb1.J400406 as tb1_J400406"
        wSQL = wSQL & ",tb1.J400407 as tb1_J400407"
        wSQL = wSQL & ",tb1.J404001 as tb1_J404001"
        wSQL = wSQL & ",tb1.J404002 as tb1_J404002"
        wSQL = wSQL & ",tb1.J404003 as tb1_J404003"
        wSQL = wSQL & ",tb1.J404004 as tb1_J404004"
        wSQL = wSQL & ",tb1.J404005 as tb1_J404005"
        wSQL = wSQL & ",tb1.J404006 as tb1_J404006"
        wSQL = wSQL & ",tb1.J404007 as tb1_J404007"
        wSQL = wSQL & ",tb1.J404101 as tb1_J404101"
        wSQL = wSQL & ",tb1.J404102 as tb1_J404102"
        wSQL = wSQL & ",tb1.J404103 as tb1_J404103"
        wSQL = wSQL & ",tb1.J404104 as tb1_J404104"
        wSQL = wSQL & ",tb1.J404105 as tb1_J404105"
        wSQL = wSQL & ",tb1.J404106 as tb1_J404106"
        wSQL = wSQL & ",tb1.J404107 as tb1_J404107"
        wSQL = wSQL & ",tb1.J404401 as tb1_J404401"
        wSQL = wSQL & ",tb1.J404402 as tb1_J404402"
        wSQL = wSQL & ",tb1.J404403 as tb1_J404403"
        wSQL = wSQL & ",tb1.J404404 as tb1_J404404"
        wSQL = wSQL & ",tb1.J404405 as tb1_J404405"
        wSQL = wSQL & ",tb1.J404406 as tb1_J404406"
        wSQL = wSQL & ",tb1.J404407 as tb1_J404407"
        wSQL = wSQL & ",tb1.J404501 as tb1_J404501"
        wSQL = wSQL & ",tb1.J404502 as tb1_J404502"
        wSQL = wSQL & ",tb1.J404503 as tb1_J404503"
        wSQL = wSQL & ",tb1.J404504 as tb1_J404504"
        wSQL = wSQL & ",tb1.J404505 as tb1_J404505"
        wSQL = wSQL & ",tb1.J404506 as tb1_J404506"
        wSQL = wSQL & ",tb1.J404507 as tb1_J404507"
        wSQL = wSQL & ",tb1.J434101 as tb1_J434101"
        wSQL = wSQL & ",tb1.J434102 as tb1_J434102"
        wSQL = wSQL & ",tb1.J434103 as tb1_J434103"
        wSQL = wSQL & ",tb1.J434104 as tb1_J434104"
        wSQL = wSQL & ",tb1.J434105 as tb1_J434105"
        wSQL = wSQL & ",tb1.J434106 as tb1_J434106"
        wSQL = wSQL & ",tb1.J434107 as tb1_J434107"
        wSQL = wSQL & ",tb1.J434501 as tb1_J434501"
        wSQL = wSQL & ",tb1.J434502 as tb1_J434502"
        wSQL = wSQL & ",tb1.J434503 as tb1_J434503"
        wSQL = wSQL & ",tb1.J434504 as tb1_J434504"
        wSQL = wSQL & ",tb1.J434505 as tb1_J434505"
        wSQL = wSQL & ",tb1.J434506 as tb1_J434506"
        wSQL = wSQL & ",tb1.J434507 as tb1_J434507"
        wSQL = wSQL & ",tb1.J464101 as tb1_J464101"
        wSQL = wSQL & ",tb1.J464102 as tb1_J464102"
        wSQL = wSQL & ",tb1.J464103 as tb1_J464103"
        wSQL = wSQL & ",tb1.J464104 as tb1_J464104"
        wSQL = wSQL & ",tb1.J464105 as tb1_J464105"
        wSQL = wSQL & ",tb1.J464106 as tb1_J464106"
        wSQL = wSQL & ",tb1.J464107 as tb1_J464107"
        wSQL = wSQL & ",tb1.J464501 as tb1_J464501"
        wSQL = wSQL & ",tb1.J464502 as tb1_J464502"
        wSQL = wSQL & ",tb1.J464503 as tb1_J464503"
        wSQL = wSQL & ",tb1.J464504 as tb1_J464504"
        wSQL = wSQL & ",tb1.J464505 as tb1_J464505"
        wSQL = wSQL & ",tb1.J464506 as tb1_J464506"
        wSQL = wSQL & ",tb1.J464507 as tb1_J464507"

        ' The rows being read and the rows being updated are in the same table, JISY07012.
        wSQL = wSQL & " from JISY07012 as tb1"
        wSQL = wSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        wSQL = wSQL & " and "
        wSQL = wSQL & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        wSQL = wSQL & " and "
        ' This is the same insurer filter as in J060114更41. With gikbn1 = 0 only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' matches. With gikbn1 = 1 only insurers whose 保険者マスタ SEL is 1 match. Any other value
        ' selects nothing.
        wSQL = wSQL & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and "
        wSQL = wSQL & "  " & gikbn1.ToString & " = 0) or ( "
        wSQL = wSQL & "(select SEL from 保険者マスタ where "
        wSQL = wSQL & " TCD" & " = tb1.TCD "
        wSQL = wSQL & " and "
        wSQL = wSQL & " HCD" & " = tb1.HCD" & ")"
        wSQL = wSQL & "  = 1  and "
        wSQL = wSQL & "  " & gikbn1.ToString & "= 1" & "))"
        ' Only DIV 12 rows are reset, and unlike J060114更41 there is no HCD range limit.
        wSQL = wSQL & "  and  tb1.DIV = 12 "

        Try
            ' Each UPDATE is sent through db.ExecuteSql while this reader is still open on the
            ' same table.
            wData = db.ExecuteSql2(wSQL)
            If wData.HasRows = True Then
                Do While wData.Read
                    wUPDSQL = "UPDATE JISY07012 SET "
                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are set to the values just
                    ' read from the same row, so those columns end up unchanged.
                    wUPDSQL = wUPDSQL & " NENDO = " & " '" & wData.Item("tb1_NENDO") & "'"
                    wUPDSQL = wUPDSQL & ",TCD = " & " " & wData.Item("tb1_TCD")
                    wUPDSQL = wUPDSQL & ",HCD = " & " " & wData.Item("tb1_HCD")
                    wUPDSQL = wUPDSQL & ",DIV = " & " " & wData.Item("tb1_DIV")
                    wUPDSQL = wUPDSQL & ",CHKKEY = " & " '" & wData.Item("tb1_CHKKEY") & "'"
                    ' Space(0) yields a zero-length string. The 35 text columns J4001xx through
                    ' J4004xx and J4040xx, each numbered 01 to 07, are therefore set to an empty
                    ' quoted string.
                    wUPDSQL = wUPDSQL & ",J400101 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400102 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400103 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400104 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400105 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400106 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400107 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400201 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400202 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400203 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400204 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400205 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400206 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400207 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400301 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400302 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400303 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400304 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400305 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400306 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400307 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400401 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400402 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400403 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400404 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400405 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400406 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J400407 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404001 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404002 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404003 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404004 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404005 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404006 = " & " '" & Space(0) & "'"
                    wUPDSQL = wUPDSQL & ",J404007 = " & " '" & Space(0) & "'"
                    ' The 49 numeric columns in the groups J4041, J4044, J4045, J4341, J4345,
                    ' J4641 and J4645, each numbered 01 to 07, are set to 0.
                    wUPDSQL = wUPDSQL & ",J404101 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404102 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404103 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404104 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404105 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404106 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404107 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404401 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404402 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404403 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404404 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404405 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404406 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404407 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404501 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404502 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404503 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404504 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404505 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404506 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J404507 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434101 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434102 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434103 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434104 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434105 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434106 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434107 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434501 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434502 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434503 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434504 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434505 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434506 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J434507 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464101 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464102 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464103 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464104 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464105 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464106 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464107 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464501 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464502 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464503 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464504 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464505 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464506 = " & " " & 0
                    wUPDSQL = wUPDSQL & ",J464507 = " & " " & 0
                    ' The row is addressed by PKSEQ alone, so each UPDATE changes only the row it
                    ' was read from.
                    wUPDSQL = wUPDSQL & " where": wUPDSQL = wUPDSQL & " PKSEQ = " & wData.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(wUPDSQL)

                Loop

            End If


            ' Reached only when every row's UPDATE has been issued without an exception; with no
            ' matching rows it is reached immediately.
            J060114更42 = True
        Catch ex As Exception
            ' The message is prefixed with this method's name, and the cause is kept as
            ' InnerException.
            Throw New Exception("J060114更42 " + ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If wData IsNot Nothing Then wData.Dispose()
        End Try


    End Function

End Class
