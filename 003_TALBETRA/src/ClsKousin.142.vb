' Two steps copy item data for one fiscal year and prefecture into JISY07002B by way of the work
' table JISY07WK. J06006更41 empties JISY07WK and refills it from qualifying JISY08F41B rows.
' J06006更33 then joins JISY07WK back to JISY07002B and writes each work row into the column slot
' picked by its DIV. J06006更41 must run first, because J06006更33 only sees what the work table
' holds. Both methods share the year, prefecture and insurer globals, the db helper, and the
' gikbn1 switch: 0 limits work to the current insurer, 1 takes every insurer whose 保険者マスタ.SEL is
' 1.
Option Strict Off
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True on success and throws otherwise, so the initial False is never seen by a
    ''' caller. When nothing matches, no update runs and the result is still True.
    ''' </summary>
    Public Function J06006更33(gikbn1 As Integer) As Boolean
        Dim rd As Odbc.OdbcDataReader = Nothing
        J06006更33 = False

        'JISY07002からデータを読み込み
        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J300101 as tb1_J300101"
        sql &= ",tb1.J300102 as tb1_J300102"
        sql &= ",tb1.J300103 as tb1_J300103"
        sql &= ",tb1.J300104 as tb1_J300104"
        sql &= ",tb1.J300105 as tb1_J300105"
        sql &= ",tb1.J300106 as tb1_J300106"
        sql &= ",tb1.J300107 as tb1_J300107"
        sql &= ",tb1.J300108 as tb1_J300108"
        sql &= ",tb1.J300109 as tb1_J300109"
        sql &= ",tb1.J300201 as tb1_J300201"
        sql &= ",tb1.J300202 as tb1_J300202"
        sql &= ",tb1.J300203 as tb1_J300203"
        sql &= ",tb1.J300204 as tb1_J300204"
        sql &= ",tb1.J300205 as tb1_J300205"
        sql &= ",tb1.J300206 as tb1_J300206"
        sql &= ",tb1.J300207 as tb1_J300207"
        sql &= ",tb1.J300208 as tb1_J300208"
        sql &= ",tb1.J300209 as tb1_J300209"
        sql &= ",tb1.J300301 as tb1_J300301"
        sql &= ",tb1.J300302 as tb1_J300302"
        sql &= ",tb1.J300303 as tb1_J300303"
        sql &= ",tb1.J300304 as tb1_J300304"
        sql &= ",tb1.J300305 as tb1_J300305"
        sql &= ",tb1.J300306 as tb1_J300306"
        sql &= ",tb1.J300307 as tb1_J300307"
        sql &= ",tb1.J300308 as tb1_J300308"
        sql &= ",tb1.J300309 as tb1_J300309"
        sql &= ",tb1.J300401 as tb1_J300401"
        sql &= ",tb1.J300402 as tb1_J300402"
        sql &= ",tb1.J300403 as tb1_J300403"
        sql &= ",tb1.J300404 as tb1_J300404"
        sql &= ",tb1.J300405 as tb1_J300405"
        sql &= ",tb1.J300406 as tb1_J300406"
        sql &= ",tb1.J300407 as tb1_J300407"
        sql &= ",tb1.J300408 as tb1_J300408"
        sql &= ",tb1.J300409 as tb1_J300409"
        sql &= ",tb1.J304001 as tb1_J304001"
        sql &= ",tb1.J304002 as tb1_J304002"
        sql &= ",tb1.J304003 as tb1_J304003"
        sql &= ",tb1.J304004 as tb1_J304004"
        sql &= ",tb1.J304005 as tb1_J304005"
        sql &= ",tb1.J304006 as tb1_J304006"
        sql &= ",tb1.J304007 as tb1_J304007"
        sql &= ",tb1.J304008 as tb1_J304008"
        sql &= ",tb1.J304009 as tb1_J304009"
        sql &= ",tb1.J304101 as tb1_J304101"
        sql &= ",tb1.J304102 as tb1_J304102"
        sql &= ",tb1.J304103 as tb1_J304103"
        sql &= ",tb1.J304104 as tb1_J304104"
        sql &= ",tb1.J304105 as tb1_J304105"
        sql &= ",tb1.J304106 as tb1_J304106"
        sql &= ",tb1.J304107 as tb1_J304107"
        sql &= ",tb1.J304108 as tb1_J304108"
        sql &= ",tb1.J304109 as tb1_J304109"
        sql &= ",tb1.J304401 as tb1_J304401"
        sql &= ",tb1.J304402 as tb1_J304402"
        sql &= ",tb1.J304403 as tb1_J304403"
        sql &= ",tb1.J304404 as tb1_J304404"
        sql &= ",tb1.J304405 as tb1_J304405"
        sql &= ",tb1.J304406 as tb1_J304406"
        sql &= ",tb1.J304407 as tb1_J304407"
        sql &= ",tb1.J304408 as tb1_J304408"
        sql &= ",tb1.J304409 as tb1_J304409"
        sql &= ",tb1.J304501 as tb1_J304501"
        sql &= ",tb1.J304502 as tb1_J304502"
        sql &= ",tb1.J304503 as tb1_J304503"
        sql &= ",tb1.J304504 as tb1_J304504"
        sql &= ",tb1.J304505 as tb1_J304505"
        sql &= ",tb1.J304506 as tb1_J304506"
        sql &= ",tb1.J304507 as tb1_J304507"
        sql &= ",tb1.J304508 as tb1_J304508"
        sql &= ",tb1.J304509 as tb1_J304509"
        sql &= ",tb2.DIV as tb2_DIV"
        sql &= ",tb2.J0001 as tb2_J0001"
        sql &= ",tb2.J0002 as tb2_J0002"
        sql &= ",tb2.J0003 as tb2_J0003"
        sql &= ",tb2.J0004 as tb2_J0004"
        sql &= ",tb2.J0040 as tb2_J0040"
        sql &= ",tb2.J0041 as tb2_J0041"
        sql &= ",tb2.J0044 as tb2_J0044"
        sql &= " from JISY07002B as tb1"
        ' The join key is year, prefecture and insurer, so each JISY07002B row meets every work
        ' row of its insurer, one per work DIV.
        sql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql &= "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " & Int(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
        ' gikbn1 is spliced in as a literal comparison that picks the branch. With gikbn1=0 the
        ' first branch reads "0 = 0" and the second "0= 1", so only rows of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass.
        sql &= "  and  ((tb1.HCD =  " & Int(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  and   " & gikbn1.ToString & " = 0)"
        ' This branch selects every insurer whose 保険者マスタ row has SEL = 1. The scalar subquery
        ' expects at most one master row per TCD and HCD.
        sql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' The join conditions are repeated here. DIV <= 9 keeps the two-digit suffix inside the
        ' slot columns 01 to 09 selected above.
        sql &= " and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV <= 9"
        Try
            rd = db.ExecuteSql2(sql)
            If rd.HasRows = True Then
                Dim sitei As Integer
                While rd.Read()
                    '登録処理
                    sitei = rd("tb2_DIV")
                    sql = "UPDATE JISY07002B SET "
                    ' Text values are quoted with single quotes doubled. The numeric values on the
                    ' J3041 and J3044 lines are concatenated unquoted.
                    sql += " J3001" & sitei.ToString("d2") & "='" + rd("tb2_J0001").ToString().Replace("'", "''") + "'"  '銘柄
                    sql += ",J3002" & sitei.ToString("d2") & "='" + rd("tb2_J0002").ToString().Replace("'", "''") + "'"  '規格
                    sql += ",J3003" & sitei.ToString("d2") & "='" + rd("tb2_J0003").ToString().Replace("'", "''") + "'"  '単位
                    sql += ",J3004" & sitei.ToString("d2") & "='" + rd("tb2_J0004").ToString().Replace("'", "''") + "'"  '包装
                    sql += ",J3040" & sitei.ToString("d2") & "='" + rd("tb2_J0040").ToString().Replace("'", "''") + "'"  '数量準備率
                    sql += ",J3041" & sitei.ToString("d2") & "=" & rd("tb2_J0041")  '購入数
                    sql += ",J3044" & sitei.ToString("d2") & "=" & rd("tb2_J0044")  '単価
                    ' The amount is the quantity times the unit price, rounded through cm.Round
                    ' with arguments 0 and 1. The format pattern prints digits only, with no
                    ' separators and at least one digit. For example, 12 × 150 gives J3045xx=1800.
                    sql &= ",J3045" & sitei.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(rd("tb2_J0041") * rd("tb2_J0044"), 0, 1))
                    ' Each update targets a single JISY07002B row through its key and runs
                    ' immediately while the reader is still open.
                    sql += " where PKSEQ = " & rd("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)

                End While
            End If

            J06006更33 = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06006更33 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns True after every qualifying row has been inserted, and throws on failure.
    ''' </summary>
    Public Function J06006更41(gikbn1 As Integer) As Boolean
        Dim rd As Odbc.OdbcDataReader = Nothing
        J06006更41 = False

        '対象データのワークテーブルデータをクリア
        db.ExecuteSql("Delete From JISY07WK")

        'JISY08F41からデータを読み込み
        Dim sql As String = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0017 as tb1_J0017"

        sql &= " from JISY08F41B as tb1"
        sql &= "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TCD =  " & Int(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
        sql &= "  and  ((tb1.HCD =  " & Int(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  and   " & gikbn1.ToString & " = 0)"
        sql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Rows whose J0010 is empty are skipped. J0010 becomes J0040 in the work table.
        sql &= "  and  tb1.J0010<>''"
        ' Only insurer codes 1 to 299 and DIV values 1 to 18 are taken. Each row's companion is
        ' the row at DIV+18.
        sql &= "  and  tb1.HCD between 001 and 299"
        sql &= "  and  tb1.DIV between 01 and 18"
        sql &= "  and  (tb1.J0011<>0 "
        ' A row qualifies if its own J0011 or its companion's J0011 (same key, DIV+18) is nonzero.
        sql &= " or  ( (select J0011 from JISY08F41B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        Try
            rd = db.ExecuteSql2(sql)
            If rd.HasRows = True Then
                While rd.Read()
                    '登録処理
                    sql = "insert into JISY07WK("
                    sql &= "  NENDO"
                    sql &= " ,TUKI"
                    sql &= " ,TCD"
                    sql &= " ,HCD"
                    sql &= " ,DIV"
                    sql &= " ,CHKKEY"
                    sql &= " ,J0001"
                    sql &= " ,J0002"
                    sql &= " ,J0003"
                    sql &= " ,J0004"
                    sql &= " ,J0040"
                    sql &= " ,J0041"
                    sql &= " ,J0042"
                    sql &= " ,J0044"
                    sql &= " ,J0045"
                    sql &= ")"
                    sql &= " values("
                    sql += " '" + rd("tb1_NENDO").ToString().Replace("'", "''") + "'"

                    ' A null TUKI is written as SQL null, and any other value is written as a
                    ' quoted string.
                    sql += "," + IIf(IsDBNull(rd("tb1_TUKI")), "null", "'" & rd("tb1_TUKI").ToString().Replace("'", "''") & "'")
                    ' TCD, HCD and DIV are numeric and written unquoted.
                    sql &= "," & rd("tb1_TCD").ToString
                    sql &= "," & rd("tb1_HCD").ToString
                    sql &= "," & rd("tb1_DIV").ToString

                    sql += ",'" + rd("tb1_CHKKEY").ToString().Replace("'", "''") + "'"

                    sql += ",'" + rd("tb1_J0001").ToString().Replace("'", "''") + "'"
                    sql += ",'" + rd("tb1_J0002").ToString().Replace("'", "''") + "'"
                    sql += ",'" + rd("tb1_J0003").ToString().Replace("'", "''") + "'"
                    sql += ",'" + rd("tb1_J0004").ToString().Replace("'", "''") + "'"
                    sql += ",'" + rd("tb1_J0010").ToString().Replace("'", "''") + "'"
                    ' The quantity is this row's J0011 minus J0014, plus the same difference read
                    ' through Refer2 from the companion row. Because + binds tighter than &, the
                    ' DIV filter reads DIV + 18; DIV 5 becomes "DIV = 23". For example, 10-2 here
                    ' and 5-1 there give 12.
                    sql &= "," & ((rd("tb1_J0011") - rd("tb1_J0014")) + Refer2("JISY08F41B", "J0011-J0014", "NENDO = '" & rd("tb1_NENDO").ToString().Replace("'", "''") & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And DIV = " & rd("tb1_DIV") + 18, "")).ToString()
                    ' J0042 and J0045 start at 0. The amount column J0045 is not computed here.
                    sql &= ",0"
                    ' J0017 is stored as the work row's J0044, which J06006更33 later copies as the
                    ' unit price.
                    sql &= "," & rd("tb1_J0017").ToString
                    sql &= ",0"
                    sql &= ");"
                    db.ExecuteSql(sql)

                End While
            End If

            J06006更41 = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06006更41 " & ex.Message, ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function

End Class
