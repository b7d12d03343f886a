' Rebuilds four div slices (05 to 08) of JB04001 for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with
' one method per div. Each method deletes its own div's rows. It then selects JISY012 or JISY01
' rows in an HCD range whose 報告マスタ row has J_ADD = 1, and inserts one JB04001 row per source row,
' with four counts copied into JB0012 to JB0015 and a built CHKKEY. The methods share only those
' two globals and db, and each deletes and writes only its own div, so none clears another's rows.
' Option Strict Off is what allows the Object values read from the reader to be joined into SQL
' text with & and +.
Option Strict Off
Option Explicit On

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True whenever it returns at all: any failure is rethrown in the Catch, so False
    ''' never reaches the caller. A rerun with the same globals removes the div 05 rows before
    ''' writing them again.
    ''' </summary>
    Public Function JB405集() As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened; it
        ' stays Nothing if the delete or the select call throws.
        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim ret As Boolean = False

        ' The div code is written three times: here, as the literal 05 in sql_del, and as the
        ' suffix of w_key. Changing one without the others makes the delete miss the rows this
        ' method inserts.
        Dim typ As String = "05"

        Dim sql_del As String
        sql_del = "delete from JB04001"
        ' nendo is compared as quoted text while tcd and div are compared as bare numbers, the
        ' same way the insert below writes them.
        sql_del += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 05;"

        Dim sql_de2 As String
        Dim sql As String
        Dim w_key As String

        '-------------------------------------------
        '更新対象（INSERTするデータ種類指定）
        'tb1 JISY012
        '-------------------------------------------
        sql_de2 = "select "
        sql_de2 += " tb1.NENDO as tb1_NENDO"
        sql_de2 += ",tb1.TCD as tb1_TCD"
        sql_de2 += ",tb1.HCD as tb1_HCD"
        sql_de2 += ",tb1.J0091 as tb1_J0091"
        sql_de2 += ",tb1.J0092 as tb1_J0092"
        sql_de2 += ",tb1.J0093 as tb1_J0093"
        sql_de2 += ",tb1.J0094 as tb1_J0094"
        sql_de2 += " from JISY012 as tb1"
        ' The HCD range 300 to 887 is inclusive at both ends. The scalar subquery must yield J_ADD
        ' = 1 for the same TCD and HCD. A source row with no 報告マスタ match gets NULL and is dropped.
        ' Under standard SQL, a match on more than one 報告マスタ row is an error rather than a choice.
        sql_de2 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                   " and  tb1.HCD between 300 and 887 " & _
                   " and   (select J_ADD from 報告マスタ where " & _
                   " TCD = tb1.TCD " & _
                   " and  HCD = tb1.HCD) " & _
                   " = 1 "


        Try
            ' The delete is sent before the select so that it cannot remove the rows inserted
            ' below. If the select or an insert fails after this point, this method does not put
            ' the deleted rows back.
            db.ExecuteSql(sql_del)
            dr = db.ExecuteSql2(sql_de2)
            '-------------------------------------------
            'INSERT文成形と実行
            '-------------------------------------------
            If dr.HasRows = True Then

                ' One insert per source row. With no matching rows the loop is skipped and the
                ' delete still stands, so the method returns True with the div left empty.
                While dr.Read

                    'KEYの生成
                    w_key = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "05"

                    ' w_key traced: the yyyy form of gﾈﾝﾄﾞ, then 000000, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 3 as
                    ' 03, then a numeric HCD 45 as 045, then 05. After the year part the key reads
                    ' 0000000304505, and HCD never exceeds three digits here.
                    sql = "insert into JB04001("
                    sql += "  NENDO"
                    sql += " ,TCD"
                    sql += " ,HCD"
                    sql += " ,DIV"
                    sql += " ,CHKKEY"
                    sql += " ,JB0012"
                    sql += " ,JB0013"
                    sql += " ,JB0014"
                    sql += " ,JB0015"
                    sql += ")"
                    sql += " values("
                    ' Only NENDO is quoted. The other values go in as bare numbers, and a DBNull
                    ' count is written as 0, the column default, which JB4集3 adds up.
                    sql += " " & "'" + dr("tb1_NENDO") + "'"
                    ' TCD and HCD are written unquoted, so the reader must hold values whose text
                    ' forms are valid numeric literals for the statement to parse.
                    sql += "," & dr("tb1_TCD")
                    sql += "," & dr("tb1_HCD")
                    sql += "," & typ
                    ' w_key is quoted, so its leading zeros are kept as text.
                    sql += ",'" & w_key & "'"
                    sql += "," & If(IsDBNull(dr("tb1_J0091")), 0, dr("tb1_J0091"))
                    sql += "," & If(IsDBNull(dr("tb1_J0092")), 0, dr("tb1_J0092"))
                    sql += "," & If(IsDBNull(dr("tb1_J0093")), 0, dr("tb1_J0093"))
                    sql += "," & If(IsDBNull(dr("tb1_J0094")), 0, dr("tb1_J0094"))
                    sql += ");"

                    ' Each insert is sent while dr is still open on the select, one statement per
                    ' source row.
                    db.ExecuteSql(sql)

                End While

            End If
            '-------------------------------------------

            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so a caller can tell which of the four methods failed.
            Throw New Exception("JB405集 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; the Nothing check covers a throw that happened
            ' before ExecuteSql2 returned a reader.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Same steps as JB405集 for div 06, but reads J0141 to J0144 from JISY01 and accepts HCD values
    ''' from 1 to 887.
    ''' </summary>
    Public Function JB406集() As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim ret As Boolean = False

        Dim typ As String = "06"

        Dim sql_del As String
        sql_del = "delete from JB04001"
        sql_del += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 06;"

        Dim sql_de2 As String
        Dim sql As String
        Dim w_key As String

        '-------------------------------------------
        '更新対象（INSERTするデータ種類指定）
        'tb1 JISY01
        '-------------------------------------------
        sql_de2 = "select "
        sql_de2 += " tb1.NENDO as tb1_NENDO"
        sql_de2 += ",tb1.TCD as tb1_TCD"
        sql_de2 += ",tb1.HCD as tb1_HCD"
        sql_de2 += ",tb1.J0141 as tb1_J0141"
        sql_de2 += ",tb1.J0142 as tb1_J0142"
        sql_de2 += ",tb1.J0143 as tb1_J0143"
        sql_de2 += ",tb1.J0144 as tb1_J0144"
        sql_de2 += " from JISY01 as tb1"
        ' 001 is just the number 1, so this range also takes HCD 1 to 299, which the two JISY012
        ' methods exclude.
        sql_de2 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                   " and  tb1.HCD between 001 and 887 " & _
                   " and   (select J_ADD from 報告マスタ where " & _
                   " TCD = tb1.TCD " & _
                   " and  HCD = tb1.HCD) " & _
                   " = 1 "


        Try
            db.ExecuteSql(sql_del)
            dr = db.ExecuteSql2(sql_de2)
            '-------------------------------------------
            'INSERT文成形と実行
            '-------------------------------------------
            If dr.HasRows = True Then

                While dr.Read

                    'KEYの生成
                    w_key = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "06"

                    ' The key layout matches JB405集 with suffix 06. An HCD in several methods'
                    ' ranges therefore gets a distinct CHKKEY per div: HCD 400 ends in 40005,
                    ' 40006, 40007 and 40008.
                    sql = "insert into JB04001("
                    sql += "  NENDO"
                    sql += " ,TCD"
                    sql += " ,HCD"
                    sql += " ,DIV"
                    sql += " ,CHKKEY"
                    sql += " ,JB0012"
                    sql += " ,JB0013"
                    sql += " ,JB0014"
                    sql += " ,JB0015"
                    sql += ")"
                    sql += " values("
                    sql += " " & "'" + dr("tb1_NENDO") + "'"
                    sql += "," & dr("tb1_TCD")
                    sql += "," & dr("tb1_HCD")
                    sql += "," & typ
                    sql += ",'" & w_key & "'"
                    sql += "," & If(IsDBNull(dr("tb1_J0141")), 0, dr("tb1_J0141"))
                    sql += "," & If(IsDBNull(dr("tb1_J0142")), 0, dr("tb1_J0142"))
                    sql += "," & If(IsDBNull(dr("tb1_J0143")), 0, dr("tb1_J0143"))
                    sql += "," & If(IsDBNull(dr("tb1_J0144")), 0, dr("tb1_J0144"))
                    sql += ");"

                    db.ExecuteSql(sql)

                End While

            End If
            '-------------------------------------------

            ret = True

        Catch ex As Exception
            Throw New Exception("JB406集 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Same steps and HCD range (300 to 887) as JB405集, reading JISY012 again but its J0141 to
    ''' J0144 columns, the names JB406集 reads from JISY01, written as div 07.
    ''' </summary>
    Public Function JB407集() As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim ret As Boolean = False

        Dim typ As String = "07"

        Dim sql_del As String
        sql_del = "delete from JB04001"
        ' As in JB405集, the 07 here, typ and the w_key suffix must stay equal.
        sql_del += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 07;"

        Dim sql_de2 As String
        Dim sql As String
        Dim w_key As String

        '-------------------------------------------
        '更新対象（INSERTするデータ種類指定）
        'tb1 JISY012
        '-------------------------------------------
        sql_de2 = "select "
        sql_de2 += " tb1.NENDO as tb1_NENDO"
        sql_de2 += ",tb1.TCD as tb1_TCD"
        sql_de2 += ",tb1.HCD as tb1_HCD"
        sql_de2 += ",tb1.J0141 as tb1_J0141"
        sql_de2 += ",tb1.J0142 as tb1_J0142"
        sql_de2 += ",tb1.J0143 as tb1_J0143"
        sql_de2 += ",tb1.J0144 as tb1_J0144"
        sql_de2 += " from JISY012 as tb1"
        sql_de2 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                   " and  tb1.HCD between 300 and 887 " & _
                   " and   (select J_ADD from 報告マスタ where " & _
                   " TCD = tb1.TCD " & _
                   " and  HCD = tb1.HCD) " & _
                   " = 1 "


        Try
            db.ExecuteSql(sql_del)
            dr = db.ExecuteSql2(sql_de2)
            '-------------------------------------------
            'INSERT文成形と実行
            '-------------------------------------------
            If dr.HasRows = True Then

                While dr.Read

                    'KEYの生成
                    w_key = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "07"

                    sql = "insert into JB04001("
                    sql += "  NENDO"
                    sql += " ,TCD"
                    sql += " ,HCD"
                    sql += " ,DIV"
                    sql += " ,CHKKEY"
                    sql += " ,JB0012"
                    sql += " ,JB0013"
                    sql += " ,JB0014"
                    sql += " ,JB0015"
                    sql += ")"
                    sql += " values("
                    sql += " " & "'" + dr("tb1_NENDO") + "'"
                    sql += "," & dr("tb1_TCD")
                    sql += "," & dr("tb1_HCD")
                    sql += "," & typ
                    sql += ",'" & w_key & "'"
                    sql += "," & If(IsDBNull(dr("tb1_J0141")), 0, dr("tb1_J0141"))
                    sql += "," & If(IsDBNull(dr("tb1_J0142")), 0, dr("tb1_J0142"))
                    sql += "," & If(IsDBNull(dr("tb1_J0143")), 0, dr("tb1_J0143"))
                    sql += "," & If(IsDBNull(dr("tb1_J0144")), 0, dr("tb1_J0144"))
                    sql += ");"

                    db.ExecuteSql(sql)

                End While

            End If
            '-------------------------------------------

            ret = True

        Catch ex As Exception
            Throw New Exception("JB407集 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Same steps as JB406集 over JISY01 with HCD 1 to 887, copying J0121 to J0124 into JB0012 to
    ''' JB0015 as div 08.
    ''' </summary>
    Public Function JB408集() As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim ret As Boolean = False

        Dim typ As String = "08"

        Dim sql_del As String
        sql_del = "delete from JB04001"
        ' The 08 here, typ and the w_key suffix must stay equal, or the delete misses the inserted
        ' rows.
        sql_del += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and div = 08;"

        Dim sql_de2 As String
        Dim sql As String
        Dim w_key As String

        '-------------------------------------------
        '更新対象（INSERTするデータ種類指定）
        'tb1 JISY01
        '-------------------------------------------
        sql_de2 = "select "
        sql_de2 += " tb1.NENDO as tb1_NENDO"
        sql_de2 += ",tb1.TCD as tb1_TCD"
        sql_de2 += ",tb1.HCD as tb1_HCD"
        sql_de2 += ",tb1.J0121 as tb1_J0121"
        sql_de2 += ",tb1.J0122 as tb1_J0122"
        sql_de2 += ",tb1.J0123 as tb1_J0123"
        sql_de2 += ",tb1.J0124 as tb1_J0124"
        sql_de2 += " from JISY01 as tb1"
        sql_de2 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                   " and  tb1.HCD between 001 and 887 " & _
                   " and   (select J_ADD from 報告マスタ where " & _
                   " TCD = tb1.TCD " & _
                   " and  HCD = tb1.HCD) " & _
                   " = 1 "


        Try
            db.ExecuteSql(sql_del)
            dr = db.ExecuteSql2(sql_de2)
            '-------------------------------------------
            'INSERT文成形と実行
            '-------------------------------------------
            If dr.HasRows = True Then

                While dr.Read

                    'KEYの生成
                    w_key = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & String.Format("{0:000}", dr("tb1_HCD")) & "08"

                    sql = "insert into JB04001("
                    sql += "  NENDO"
                    sql += " ,TCD"
                    sql += " ,HCD"
                    sql += " ,DIV"
                    sql += " ,CHKKEY"
                    sql += " ,JB0012"
                    sql += " ,JB0013"
                    sql += " ,JB0014"
                    sql += " ,JB0015"
                    sql += ")"
                    sql += " values("
                    sql += " " & "'" + dr("tb1_NENDO") + "'"
                    sql += "," & dr("tb1_TCD")
                    sql += "," & dr("tb1_HCD")
                    sql += "," & typ
                    sql += ",'" & w_key & "'"
                    sql += "," & If(IsDBNull(dr("tb1_J0121")), 0, dr("tb1_J0121"))
                    sql += "," & If(IsDBNull(dr("tb1_J0122")), 0, dr("tb1_J0122"))
                    sql += "," & If(IsDBNull(dr("tb1_J0123")), 0, dr("tb1_J0123"))
                    sql += "," & If(IsDBNull(dr("tb1_J0124")), 0, dr("tb1_J0124"))
                    sql += ");"

                    db.ExecuteSql(sql)

                End While

            End If
            '-------------------------------------------

            ret = True

        Catch ex As Exception
            Throw New Exception("JB408集 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' As in the other three methods, this is always True when reached, because every failure
        ' leaves through the rethrow.
        Return ret

    End Function


End Class
