' Two routines select insurer rows for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, using a mode flag
' gikbn1 that picks either the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer whose 保険者マスタ row has
' SEL = 1. J06003更31 empties the work table JISY07WK and refills it with one row per qualifying
' JISY08F31C row. Each new row copies the key columns and derives a net amount from that row and
' its partner row at DIV+18. J06003更32 resets the DIV 02 rows of JISY07002 by blanking their text
' columns and zeroing their numeric columns, one UPDATE per PKSEQ. Both build SQL by
' concatenation, run per-row statements while the select reader is open, prefix any failure with
' the routine name and dispose the reader in Finally.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <remarks>基金拠出金等納付計算レコード(00958)</remarks>
    Function J06003更31(gikbn1 As Integer) As Boolean
        ' dr2 starts as Nothing so the Finally block can tell whether the select ever returned a
        ' reader before disposing it.
        Dim dr2 As OdbcDataReader = Nothing
        J06003更31 = False
        'エラー対策
        Call db.ExecuteSql("Delete From JISY07WK")
        ' JISY07WK has just been emptied, so after this routine the work table holds only the rows
        ' inserted below.
        Dim strSQL As String
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += " from JISY08F31C as tb1"
        ' The year is compared as quoted text, while TCD and HCD are spliced in as bare numbers.
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so the branches become tests such as "0 =
        ' 0" and "0= 1". With 0 only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, with 1 every insurer whose
        ' master SEL is 1 matches, and any other value matches nothing.
        strSQL += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " " & "= 0) or "
        strSQL += "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)) "

        ' Rows with an empty J0010 are skipped; J0010 is the value later stored in JISY07WK.J0040.
        strSQL += " and  tb1.J0010<>'' "
        ' Only HCD 1 to 299 and DIV 1 to 18 are selected; rows with DIV 19 to 36 are not selected
        ' themselves but are read as partners through DIV+18.
        strSQL += " and  tb1.HCD between 001 and 299 "
        strSQL += " and  tb1.DIV between 01 and 18 "
        ' A row qualifies if its own J0011 is nonzero or its partner (same NENDO, TCD, HCD,
        ' DIV+18) has nonzero J0011, e.g. DIV 3 with J0011 = 0 is kept when DIV 21 has J0011 =
        ' 500. With no partner row the subquery yields NULL, the comparison is not true, and only
        ' the row's own J0011 decides.
        strSQL += " and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F31C where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        Try
            dr2 = db.ExecuteSql2(strSQL)
            ' An empty result leaves JISY07WK empty and the routine still returns True.
            If dr2.HasRows = True Then
                While dr2.Read = True

                    ' The column list and the values below must stay in the same order, since the
                    ' insert relies on position.
                    Dim SQL As String = "insert into JISY07WK("
                    SQL += "  NENDO"
                    SQL += " ,TUKI"
                    SQL += " ,TCD"
                    SQL += " ,HCD"
                    SQL += " ,DIV"
                    SQL += " ,CHKKEY"
                    SQL += " ,J0001"
                    SQL += " ,J0002"
                    SQL += " ,J0003"
                    SQL += " ,J0004"
                    SQL += " ,J0040"
                    SQL += " ,J0041"
                    SQL += " ,J0042"
                    SQL += " ,J0044"
                    SQL += " ,J0045"
                    SQL += ")"
                    SQL += " values("
                    ' Text columns are quoted, while TCD, HCD, DIV, J0041 and J0044 go in as
                    ' unquoted numbers.
                    SQL += " '" + dr2("tb1_NENDO") + "'"
                    ' IIf evaluates both branches but uses one: a NULL TUKI becomes the bare
                    ' keyword null, any other value is quoted.
                    SQL += "," + IIf(IsDBNull(dr2("tb1_TUKI")), "null", "'" & dr2("tb1_TUKI") & "'")
                    SQL += "," & dr2("tb1_TCD").ToString
                    SQL += "," & dr2("tb1_HCD").ToString
                    SQL += "," & dr2("tb1_DIV").ToString
                    SQL += ",'" + dr2("tb1_CHKKEY") + "'"
                    SQL += ",'" + dr2("tb1_J0001") + "'"
                    SQL += ",'" + dr2("tb1_J0002") + "'"
                    SQL += ",'" + dr2("tb1_J0003") + "'"
                    SQL += ",'" + dr2("tb1_J0004") + "'"
                    ' J0010 from the source row is stored as J0040.
                    SQL += ",'" + dr2("tb1_J0010") + "'"
                    ' J0041 is this row's J0011 minus J0014 plus whatever Refer2 returns for
                    ' "J0011-J0014" on the partner row. Because & binds looser than +, the DIV
                    ' condition holds the sum, e.g. DIV 5 gives "DIV = 23". If that lookup yields
                    ' 400 and the row has J0011 = 1000 and J0014 = 200, J0041 is 1200.
                    SQL += "," & (dr2("tb1_J0011") - dr2("tb1_J0014") + Refer2("JISY08F31C", "J0011-J0014",
                                "NENDO = '" & dr2("tb1_NENDO") & "' And TCD = " & dr2("tb1_TCD") & " And HCD = " & dr2("tb1_HCD") & " And DIV = " & dr2("tb1_DIV") + 18, "")).ToString
                    ' J0042 and J0045 are always written as 0, and J0044 takes J0017 unchanged.
                    SQL += ",0"
                    SQL += "," & dr2("tb1_J0017").ToString
                    SQL += ",0"
                    SQL += ");"
                    ' One insert runs per selected row while the reader is still positioned on
                    ' that row.
                    Call db.ExecuteSql(SQL)
                End While
            End If
            ' True is returned only on this path; any failure leaves through the Catch instead.
            Return True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the routine name so the caller can tell which step failed.
            Throw New Exception("J06003更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or the rethrow above ran.
            If dr2 IsNot Nothing Then dr2.Dispose()
        End Try
    End Function

    ''' <remarks>基金拠出金等納付計算レコード(00958)</remarks>
    Function J06003更32(gikbn1 As Integer) As Boolean
        Dim dr2 As OdbcDataReader = Nothing
        J06003更32 = False
        Dim strSQL As String
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J300101 as tb1_J300101"
        strSQL += ",tb1.J300102 as tb1_J300102"
        strSQL += ",tb1.J300103 as tb1_J300103"
        strSQL += ",tb1.J300104 as tb1_J300104"
        strSQL += ",tb1.J300105 as tb1_J300105"
        strSQL += ",tb1.J300106 as tb1_J300106"
        strSQL += ",tb1.J300107 as tb1_J300107"
        strSQL += ",tb1.J300108 as tb1_J300108"
        strSQL += ",tb1.J300109 as tb1_J300109"
        strSQL += ",tb1.J300201 as tb1_J300201"
        strSQL += ",tb1.J300202 as tb1_J300202"
        strSQL += ",tb1.J300203 as tb1_J300203"
        strSQL += ",tb1.J300204 as tb1_J300204"
        strSQL += ",tb1.J300205 as tb1_J300205"
        strSQL += ",tb1.J300206 as tb1_J300206"
        strSQL += ",tb1.J300207 as tb1_J300207"
        strSQL += ",tb1.J300208 as tb1_J300208"
        strSQL += ",tb1.J300209 as tb1_J300209"
        strSQL += ",tb1.J300301 as tb1_J300301"
        strSQL += ",tb1.J300302 as tb1_J300302"
        strSQL += ",tb1.J300303 as tb1_J300303"
        strSQL += ",tb1.J300304 as tb1_J300304"
        strSQL += ",tb1.J300305 as tb1_J300305"
        strSQL += ",tb1.J300306 as tb1_J300306"
        strSQL += ",tb1.J300307 as tb1_J300307"
        strSQL += ",tb1.J300308 as tb1_J300308"
        strSQL += ",tb1.J300309 as tb1_J300309"
        strSQL += ",tb1.J300401 as tb1_J300401"
        strSQL += ",tb1.J300402 as tb1_J300402"
        strSQL += ",tb1.J300403 as tb1_J300403"
        strSQL += ",tb1.J300404 as tb1_J300404"
        strSQL += ",tb1.J300405 as tb1_J300405"
        strSQL += ",tb1.J300406 as tb1_J300406"
        strSQL += ",tb1.J300407 as tb1_J300407"
        strSQL += ",tb1.J300408 as tb1_J300408"
        strSQL += ",tb1.J300409 as tb1_J300409"
        strSQL += ",tb1.J304001 as tb1_J304001"
        strSQL += ",tb1.J304002 as tb1_J304002"
        strSQL += ",tb1.J304003 as tb1_J304003"
        strSQL += ",tb1.J304004 as tb1_J304004"
        strSQL += ",tb1.J304005 as tb1_J304005"
        strSQL += ",tb1.J304006 as tb1_J304006"
        strSQL += ",tb1.J304007 as tb1_J304007"
        strSQL += ",tb1.J304008 as tb1_J304008"
        strSQL += ",tb1.J304009 as tb1_J304009"
        strSQL += ",tb1.J304101 as tb1_J304101"
        strSQL += ",tb1.J304102 as tb1_J304102"
        strSQL += ",tb1.J304103 as tb1_J304103"
        strSQL += ",tb1.J304104 as tb1_J304104"
        strSQL += ",tb1.J304105 as tb1_J304105"
        strSQL += ",tb1.J304106 as tb1_J304106"
        strSQL += ",tb1.J304107 as tb1_J304107"
        strSQL += ",tb1.J304108 as tb1_J304108"
        strSQL += ",tb1.J304109 as tb1_J304109"
        strSQL += ",tb1.J304401 as tb1_J304401"
        strSQL += ",tb1.J304402 as tb1_J304402"
        strSQL += ",tb1.J304403 as tb1_J304403"
        strSQL += ",tb1.J304404 as tb1_J304404"
        strSQL += ",tb1.J304405 as tb1_J304405"
        strSQL += ",tb1.J304406 as tb1_J304406"
        strSQL += ",tb1.J304407 as tb1_J304407"
        strSQL += ",tb1.J304408 as tb1_J304408"
        strSQL += ",tb1.J304409 as tb1_J304409"
        strSQL += ",tb1.J304501 as tb1_J304501"
        strSQL += ",tb1.J304502 as tb1_J304502"
        strSQL += ",tb1.J304503 as tb1_J304503"
        strSQL += ",tb1.J304504 as tb1_J304504"
        strSQL += ",tb1.J304505 as tb1_J304505"
        strSQL += ",tb1.J304506 as tb1_J304506"
        strSQL += ",tb1.J304507 as tb1_J304507"
        strSQL += ",tb1.J304508 as tb1_J304508"
        strSQL += ",tb1.J304509 as tb1_J304509"
        strSQL += " from JISY07002 as tb1"
        ' The year, prefecture and gikbn1 insurer filter is the same as in J06003更31, but it runs
        ' on JISY07002 and has no HCD range check.
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " " & "= 0) or "
        strSQL += "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)) "
        ' Only DIV 02 rows are reset; rows with other DIV values are left untouched.
        strSQL += " and  tb1.DIV = 02 "

        Try
            dr2 = db.ExecuteSql2(strSQL)

            If dr2.HasRows = True Then
                While dr2.Read = True

                    Dim SQL As String
                    ' Every selected row gets the same fixed reset: the J3001xx to J3004xx and
                    ' J3040xx columns become empty strings, and the J3041xx, J3044xx and J3045xx
                    ' columns become 0.
                    SQL = "UPDATE JISY07002 SET "
                    SQL += " J300101 = ''"
                    SQL += ",J300102 = ''"
                    SQL += ",J300103 = ''"
                    SQL += ",J300104 = ''"
                    SQL += ",J300105 = ''"
                    SQL += ",J300106 = ''"
                    SQL += ",J300107 = ''"
                    SQL += ",J300108 = ''"
                    SQL += ",J300109 = ''"
                    SQL += ",J300201 = ''"
                    SQL += ",J300202 = ''"
                    SQL += ",J300203 = ''"
                    SQL += ",J300204 = ''"
                    SQL += ",J300205 = ''"
                    SQL += ",J300206 = ''"
                    SQL += ",J300207 = ''"
                    SQL += ",J300208 = ''"
                    SQL += ",J300209 = ''"
                    SQL += ",J300301 = ''"
                    SQL += ",J300302 = ''"
                    SQL += ",J300303 = ''"
                    SQL += ",J300304 = ''"
                    SQL += ",J300305 = ''"
                    SQL += ",J300306 = ''"
                    SQL += ",J300307 = ''"
                    SQL += ",J300308 = ''"
                    SQL += ",J300309 = ''"
                    SQL += ",J300401 = ''"
                    SQL += ",J300402 = ''"
                    SQL += ",J300403 = ''"
                    SQL += ",J300404 = ''"
                    SQL += ",J300405 = ''"
                    SQL += ",J300406 = ''"
                    SQL += ",J300407 = ''"
                    SQL += ",J300408 = ''"
                    SQL += ",J300409 = ''"
                    SQL += ",J304001 = ''"
                    SQL += ",J304002 = ''"
                    SQL += ",J304003 = ''"
                    SQL += ",J304004 = ''"
                    SQL += ",J304005 = ''"
                    SQL += ",J304006 = ''"
                    SQL += ",J304007 = ''"
                    SQL += ",J304008 = ''"
                    SQL += ",J304009 = ''"
                    ' & 0 turns the integer into the text "0", so these columns receive an
                    ' unquoted numeric zero rather than a string.
                    SQL += ",J304101 =  " & 0
                    SQL += ",J304102 =  " & 0
                    SQL += ",J304103 =  " & 0
                    SQL += ",J304104 =  " & 0
                    SQL += ",J304105 =  " & 0
                    SQL += ",J304106 =  " & 0
                    SQL += ",J304107 =  " & 0
                    SQL += ",J304108 =  " & 0
                    SQL += ",J304109 =  " & 0
                    SQL += ",J304401 =  " & 0
                    SQL += ",J304402 =  " & 0
                    SQL += ",J304403 =  " & 0
                    SQL += ",J304404 =  " & 0
                    SQL += ",J304405 =  " & 0
                    SQL += ",J304406 =  " & 0
                    SQL += ",J304407 =  " & 0
                    SQL += ",J304408 =  " & 0
                    SQL += ",J304409 =  " & 0
                    SQL += ",J304501 =  " & 0
                    SQL += ",J304502 =  " & 0
                    SQL += ",J304503 =  " & 0
                    SQL += ",J304504 =  " & 0
                    SQL += ",J304505 =  " & 0
                    SQL += ",J304506 =  " & 0
                    SQL += ",J304507 =  " & 0
                    SQL += ",J304508 =  " & 0
                    SQL += ",J304509 =  " & 0
                    ' The UPDATE targets rows by the PKSEQ of the current record, not by the
                    ' select's filter, so each pass resets the record just read.
                    SQL += " where PKSEQ = " & dr2("tb1_PKSEQ") & ";"
                    Call db.ExecuteSql(SQL)
                End While
            End If
            ' True is returned even when no DIV 02 row matched.
            Return True
        Catch ex As Exception
            ' The exception is wrapped the same way as in J06003更31, with this routine's name as
            ' prefix.
            Throw New Exception("J06003更32 " & ex.Message, ex)
        Finally
            If dr2 IsNot Nothing Then dr2.Dispose()
        End Try
    End Function
End Class
