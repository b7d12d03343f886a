' Copies and resets per-insurer records for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ through the
' db connection, using SQL built by hand as strings. J06011更41 empties the work table JISY07WK and
' refills it from JISY08F41, adding the day count of each paired DIV+18 row into its base row.
' J06011更42 clears a fixed set of text and numeric columns on the DIV 00 rows of JISY07012. Both
' use the same insurer filter: gikbn1 = 0 picks only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 picks
' each insurer whose 保険者マスタ row has SEL = 1. Each method opens one reader, issues one statement
' per row read, and disposes the reader in Finally.
Option Explicit On

Imports System.Data.Odbc

Imports TALBETRA.ClsComFunc
Imports TALBETRA.Cls_Obj
Imports TALBETRA.CLS_MST
Imports TALBETRA.CLS_Lib
Imports TALBETRA.CLS_Etc

#Disable Warning BC42105 ' 関数はすべてのコード パスに値を返すとは限りません
#Disable Warning BC42106 ' 関数はすべてのコード パスに値を返すとは限りません

Partial Public Class ClsKousin

#Region "　変数 "

#End Region

    ''' <summary>
    ''' Rebuilds JISY07WK from the qualifying JISY08F41 rows. Any gikbn1 other than 0 or 1 matches
    ''' no rows, which leaves JISY07WK empty and still returns True.
    ''' </summary>
    Public Function J06011更41(ByVal gikbn1 As Integer) As Boolean
        Dim rc As OdbcDataReader = Nothing '/// 20171030
        Dim wc1 As String
        Dim sysSQL As String

        ' Starts as False, but every path either reaches the True assignment or throws, so a
        ' failed run never returns False to the caller.
        J06011更41 = False

        ' The whole of JISY07WK is emptied, not just the current year or insurer, so each call
        ' replaces what a previous call left. This runs before the Try, so a failure here is
        ' raised without the method-name prefix.
        db.ExecuteSql("Delete From JISY07WK")

        '// 外来個人より外来日数情報の取込み
        With rc 'JISY08F41
            sysSQL = "select "
            sysSQL &= " tb1.NENDO as tb1_NENDO"
            sysSQL &= ",tb1.TUKI as tb1_TUKI"
            sysSQL &= ",tb1.TCD as tb1_TCD"
            sysSQL &= ",tb1.HCD as tb1_HCD"
            sysSQL &= ",tb1.DIV as tb1_DIV"
            sysSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
            sysSQL &= ",tb1.J0001 as tb1_J0001"
            sysSQL &= ",tb1.J0002 as tb1_J0002"
            sysSQL &= ",tb1.J0003 as tb1_J0003"
            sysSQL &= ",tb1.J0004 as tb1_J0004"
            sysSQL &= ",tb1.J0010 as tb1_J0010"
            sysSQL &= ",tb1.J0011 as tb1_J0011"
            sysSQL &= ",tb1.J0014 as tb1_J0014"
            sysSQL &= ",tb1.J0017 as tb1_J0017"
            sysSQL &= " from JISY08F41 as tb1"
            sysSQL &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
            sysSQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' gikbn1 is spliced in as a literal, so at most one OR branch can hold: with 0 the row
            ' must belong to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and with 1 its 保険者マスタ entry must have SEL = 1. An
            ' insurer absent from the master gives a null subquery and is excluded.
            sysSQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and " & "  " & gikbn1.ToString & "= 1))"
            sysSQL &= "  and  tb1.J0010<>''"
            sysSQL &= "  and  tb1.HCD between 300 and 887"
            ' Only base rows are read: HCD 300 to 887 and DIV 1 to 18, where 01 and 18 are numeric
            ' literals. In this method, rows at DIV 19 to 36 are reached only as partners through
            ' DIV+18.
            sysSQL &= "  and  tb1.DIV between 01 and 18"
            ' A row qualifies if its own J0011 is non-zero or the J0011 of its DIV+18 partner is
            ' non-zero. With no partner the subquery is null, so only the row's own J0011 decides.
            ' Example: DIV 5 with J0011 0 is still taken when the DIV 23 row has J0011 4.
            sysSQL &= "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F41 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

            Try
                rc = db.ExecuteSql2(sysSQL)
                If rc.HasRows = True Then
                    While rc.Read
                        wc1 = "insert into JISY07WK("
                        wc1 &= "  NENDO"
                        wc1 &= " ,TUKI"
                        wc1 &= " ,TCD"
                        wc1 &= " ,HCD"
                        wc1 &= " ,DIV"
                        wc1 &= " ,CHKKEY"
                        wc1 &= " ,J0001"
                        wc1 &= " ,J0002"
                        wc1 &= " ,J0003"
                        wc1 &= " ,J0004"
                        wc1 &= " ,J0040"
                        wc1 &= " ,J0041"
                        wc1 &= " ,J0042"
                        wc1 &= " ,J0044"
                        wc1 &= " ,J0045"
                        wc1 &= ")"
                        wc1 &= " values("
                        wc1 += " '" & rc("tb1_NENDO") & "'"
                        ' A null TUKI is written as the SQL keyword null, not as quoted text.
                        wc1 += "," & IIf(IsDBNull(rc("tb1_TUKI")) = True, "null", "'" & rc("tb1_TUKI") & "'")
                        wc1 += "," & rc("tb1_TCD").ToString
                        wc1 += "," & rc("tb1_HCD").ToString
                        wc1 += ",'" & rc("tb1_DIV") & "'"
                        wc1 += ",'" & rc("tb1_CHKKEY") & "'"
                        ' Appending an empty string gives Replace text to work on. Doubling single
                        ' quotes keeps a value such as O'X from closing the SQL literal early.
                        ' J0002, J0003, J0004 and J0010 (which goes to J0040) are handled the same
                        ' way.
                        wc1 += ",'" & Replace(rc("tb1_J0001") & "", "'", "''") & "'"
                        wc1 += ",'" & Replace(rc("tb1_J0002") & "", "'", "''") & "'"
                        wc1 += ",'" & Replace(rc("tb1_J0003") & "", "'", "''") & "'"
                        wc1 += ",'" & Replace(rc("tb1_J0004") & "", "'", "''") & "'"
                        wc1 += ",'" & Replace(rc("tb1_J0010") & "", "'", "''") & "'"
                        ' Because & binds looser than + and -, the whole sum is computed before it
                        ' is appended. Inside the Refer2 condition, rc("tb1_DIV") + 18 is also
                        ' added first, so DIV 5 looks up DIV = 23. Example: J0011 10 and J0014 2
                        ' on the base row, plus 3 from Refer2 for the partner, gives J0041 = 11.
                        wc1 += "," & rc("tb1_J0011") - rc("tb1_J0014") + Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & rc("tb1_NENDO") & "' And TCD = " & rc("tb1_TCD") & " And HCD = " & rc("tb1_HCD") & " And DIV = " & rc("tb1_DIV") + 18, "") + 0 '// J0011:公費(外来)請求日数 J0014:公費(外来)再審査認定減日数　＊外来公費負担対象者が入院の、該当月数をJISYO8F41の外来18番目の再審査減日数に移し、該当者負担における外来自己負担額を出力した月へ移した。ただし、移替え後の月数（+18の月）については外来の日数は当然０日として扱う
                        wc1 += ",0"
                        ' J0017 is forced to a number by + 0 and then written inside quotes into
                        ' J0044. J0042 above and J0045 below are always 0.
                        wc1 += ",'" & rc("tb1_J0017") + 0 & "'"
                        wc1 += ",0"
                        wc1 += ");"
                        db.ExecuteSql(wc1)
                    End While
                End If

                ' Reached only after every reader row has been inserted.
                J06011更41 = True

            Catch ex As Exception
                ' The original exception is kept as InnerException, and the method name is
                ' prefixed to the message so the failing step can be identified.
                Throw New Exception("J06011更41 " & ex.Message, ex)
            Finally
                ' Runs on success and failure alike. rc stays Nothing if ExecuteSql2 threw, hence
                ' the check.
                If rc IsNot Nothing Then rc.Dispose()
            End Try
        End With

    End Function
    ''' <summary>
    ''' Resets columns on the DIV 00 rows of JISY07012 for the chosen insurers. 35 text columns
    ''' (J4001xx to J4004xx and J4040xx, with xx from 01 to 07) become empty strings, and 21 numeric
    ''' columns (J4041xx, J4044xx, J4045xx) become 0. It returns True after the last row or throws,
    ''' and it deletes nothing first.
    ''' </summary>
    Public Function J06011更42(ByVal gikbn1 As Integer) As Boolean
        Dim rc As OdbcDataReader = Nothing '/// 20171030
        Dim wc1 As String
        Dim sysSQL As String

        J06011更42 = False

        With rc 'JISY07012
            sysSQL = "select "
            sysSQL &= " tb1.PKSEQ as tb1_PKSEQ"
            sysSQL &= ",tb1.NENDO as tb1_NENDO"
            sysSQL &= ",tb1.TUKI as tb1_TUKI"
            sysSQL &= ",tb1.TCD as tb1_TCD"
            sysSQL &= ",tb1.HCD as tb1_HCD"
            sysSQL &= ",tb1.DIV as tb1_DIV"
            sysSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
            sysSQL &= ",tb1.J400101 as tb1_J400101"
            sysSQL &= ",tb1.J400102 as tb1_J400102"
            sysSQL &= ",tb1.J400103 as tb1_J400103"
            sysSQL &= ",tb1.J400104 as tb1_J400104"
            sysSQL &= ",tb1.J400105 as tb1_J400105"
            sysSQL &= ",tb1.J400106 as tb1_J400106"
            sysSQL &= ",tb1.J400107 as tb1_J400107"
            sysSQL &= ",tb1.J400201 as tb1_J400201"
            sysSQL &= ",tb1.J400202 as tb1_J400202"
            sysSQL &= ",tb1.J400203 as tb1_J400203"
            sysSQL &= ",tb1.J400204 as tb1_J400204"
            sysSQL &= ",tb1.J400205 as tb1_J400205"
            sysSQL &= ",tb1.J400206 as tb1_J400206"
            sysSQL &= ",tb1.J400207 as tb1_J400207"
            sysSQL &= ",tb1.J400301 as tb1_J400301"
            sysSQL &= ",tb1.J400302 as tb1_J400302"
            sysSQL &= ",tb1.J400303 as tb1_J400303"
            sysSQL &= ",tb1.J400304 as tb1_J400304"
            sysSQL &= ",tb1.J400305 as tb1_J400305"
            sysSQL &= ",tb1.J400306 as tb1_J400306"
            sysSQL &= ",tb1.J400307 as tb1_J400307"
            sysSQL &= ",tb1.J400401 as tb1_J400401"
            sysSQL &= ",tb1.J400402 as tb1_J400402"
            sysSQL &= ",tb1.J400403 as tb1_J400403"
            sysSQL &= ",tb1.J400404 as tb1_J400404"
            sysSQL &= ",tb1.J400405 as tb1_J400405"
            sysSQL &= ",tb1.J400406 as tb1_J400406"
            sysSQL &= ",tb1.J400407 as tb1_J400407"
            sysSQL &= ",tb1.J404001 as tb1_J404001"
            sysSQL &= ",tb1.J404002 as tb1_J404002"
            sysSQL &= ",tb1.J404003 as tb1_J404003"
            sysSQL &= ",tb1.J404004 as tb1_J404004"
            sysSQL &= ",tb1.J404005 as tb1_J404005"
            sysSQL &= ",tb1.J404006 as tb1_J404006"
            sysSQL &= ",tb1.J404007 as tb1_J404007"
            sysSQL &= ",tb1.J404101 as tb1_J404101"
            sysSQL &= ",tb1.J404102 as tb1_J404102"
            sysSQL &= ",tb1.J404103 as tb1_J404103"
            sysSQL &= ",tb1.J404104 as tb1_J404104"
            sysSQL &= ",tb1.J404105 as tb1_J404105"
            sysSQL &= ",tb1.J404106 as tb1_J404106"
            sysSQL &= ",tb1.J404107 as tb1_J404107"
            sysSQL &= ",tb1.J404401 as tb1_J404401"
            sysSQL &= ",tb1.J404402 as tb1_J404402"
            sysSQL &= ",tb1.J404403 as tb1_J404403"
            sysSQL &= ",tb1.J404404 as tb1_J404404"
            sysSQL &= ",tb1.J404405 as tb1_J404405"
            sysSQL &= ",tb1.J404406 as tb1_J404406"
            sysSQL &= ",tb1.J404407 as tb1_J404407"
            sysSQL &= ",tb1.J404501 as tb1_J404501"
            sysSQL &= ",tb1.J404502 as tb1_J404502"
            sysSQL &= ",tb1.J404503 as tb1_J404503"
            sysSQL &= ",tb1.J404504 as tb1_J404504"
            sysSQL &= ",tb1.J404505 as tb1_J404505"
            sysSQL &= ",tb1.J404506 as tb1_J404506"
            sysSQL &= ",tb1.J404507 as tb1_J404507"
            sysSQL &= " from JISY07012 as tb1"
            sysSQL &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
            sysSQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' Same insurer filter as in J06011更41, so a gikbn1 other than 0 or 1 updates nothing.
            ' Here no HCD range or DIV+18 pairing applies; only DIV 00 rows are taken.
            sysSQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and " & "  " & gikbn1.ToString & "= 1))"
            sysSQL &= "  and  tb1.DIV = 00 "
            Try
                rc = db.ExecuteSql2(sysSQL)
                If rc.HasRows = True Then
                    While rc.Read
                        wc1 = "UPDATE JISY07012 SET "
                        ' The key columns are written back with the values just read, so they stay
                        ' unchanged, and TUKI is not touched. DIV is written unquoted and is 0 for
                        ' every row that reaches here.
                        wc1 += " NENDO =  " & "'" & rc("tb1_NENDO") & "'"
                        wc1 += ",TCD =  " & rc("tb1_TCD")
                        wc1 += ",HCD =  " & rc("tb1_HCD")
                        wc1 += ",DIV =  " & rc("tb1_DIV")
                        wc1 += ",CHKKEY =  " & "'" & rc("tb1_CHKKEY") & "'"
                        wc1 &= ",J400101 =  ''"
                        wc1 &= ",J400102 =  ''"
                        wc1 &= ",J400103 =  ''"
                        wc1 &= ",J400104 =  ''"
                        wc1 &= ",J400105 =  ''"
                        wc1 &= ",J400106 =  ''"
                        wc1 &= ",J400107 =  ''"
                        wc1 &= ",J400201 =  ''"
                        wc1 &= ",J400202 =  ''"
                        wc1 &= ",J400203 =  ''"
                        wc1 &= ",J400204 =  ''"
                        wc1 &= ",J400205 =  ''"
                        wc1 &= ",J400206 =  ''"
                        wc1 &= ",J400207 =  ''"
                        wc1 &= ",J400301 =  ''"
                        wc1 &= ",J400302 =  ''"
                        wc1 &= ",J400303 =  ''"
                        wc1 &= ",J400304 =  ''"
                        wc1 &= ",J400305 =  ''"
                        wc1 &= ",J400306 =  ''"
                        wc1 &= ",J400307 =  ''"
                        wc1 &= ",J400401 =  ''"
                        wc1 &= ",J400402 =  ''"
                        wc1 &= ",J400403 =  ''"
                        wc1 &= ",J400404 =  ''"
                        wc1 &= ",J400405 =  ''"
                        wc1 &= ",J400406 =  ''"
                        wc1 &= ",J400407 =  ''"
                        wc1 &= ",J404001 =  ''"
                        wc1 &= ",J404002 =  ''"
                        wc1 &= ",J404003 =  ''"
                        wc1 &= ",J404004 =  ''"
                        wc1 &= ",J404005 =  ''"
                        wc1 &= ",J404006 =  ''"
                        wc1 &= ",J404007 =  ''"
                        ' The numeric groups are set to the bare literal 0, while the text groups
                        ' above are set to ''.
                        wc1 &= ",J404101 =  " & 0
                        wc1 &= ",J404102 =  " & 0
                        wc1 &= ",J404103 =  " & 0
                        wc1 &= ",J404104 =  " & 0
                        wc1 &= ",J404105 =  " & 0
                        wc1 &= ",J404106 =  " & 0
                        wc1 &= ",J404107 =  " & 0
                        wc1 &= ",J404401 =  " & 0
                        wc1 &= ",J404402 =  " & 0
                        wc1 &= ",J404403 =  " & 0
                        wc1 &= ",J404404 =  " & 0
                        wc1 &= ",J404405 =  " & 0
                        wc1 &= ",J404406 =  " & 0
                        wc1 &= ",J404407 =  " & 0
                        wc1 &= ",J404501 =  " & 0
                        wc1 &= ",J404502 =  " & 0
                        wc1 &= ",J404503 =  " & 0
                        wc1 &= ",J404504 =  " & 0
                        wc1 &= ",J404505 =  " & 0
                        wc1 &= ",J404506 =  " & 0
                        wc1 &= ",J404507 =  " & 0
                        ' Matching on the PKSEQ just read, rather than on the year and insurer
                        ' keys, ties each update to the row the reader returned.
                        wc1 += " where PKSEQ = " & rc("tb1_PKSEQ") & ";"
                        db.ExecuteSql(wc1)
                    End While
                End If

                ' Set only after every selected row has been updated. An error before this point
                ' is rethrown below instead of returning False.
                J06011更42 = True

            Catch ex As Exception
                Throw New Exception("J06011更42 " & ex.Message, ex)
            Finally
                ' Disposed whether the loop finished or threw.
                If rc IsNot Nothing Then rc.Dispose()
            End Try
        End With

    End Function

End Class
