' Copies per-insurer figures from JISY08F111 into JISY07001, using JISY07WK as a scratch table
' between two steps. J06002更31 empties JISY07WK and refills it with one row per qualifying
' JISY08F111 row, merging each row with its companion row whose DIV is 18 higher. J06002更23 joins
' JISY07WK to the DIV 01 rows of JISY07001. It writes each work row's values into the column set
' whose two-digit suffix equals that row's DIV. Because 23 reads whatever JISY07WK holds, calling
' 31 first gives it current data, and both filter by the shared globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ through the class's db object.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row is updated, including when nothing matches. Any failure
    ''' is rethrown with the method name prefixed, so False never reaches a caller. gikbn1 picks the
    ''' insurer scope as in the WHERE clause below.
    ''' </summary>
    Public Function J06002更23(ByVal gikbn1 As Integer) As Boolean  'NO000
        Dim dr As OdbcDataReader = Nothing

        J06002更23 = False

        Dim sSql As String

        ' The J20xxyy columns are read, but only PKSEQ and the tb2 values feed the update. Their
        ' suffixes 01 to 09 match the tb2.DIV <= 9 filter.
        sSql = "select "
        sSql &= " tb1.PKSEQ as tb1_PKSEQ"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TUKI as tb1_TUKI"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.DIV as tb1_DIV"
        sSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sSql &= ",tb1.J200101 as tb1_J200101"
        sSql &= ",tb1.J200102 as tb1_J200102"
        sSql &= ",tb1.J200103 as tb1_J200103"
        sSql &= ",tb1.J200104 as tb1_J200104"
        sSql &= ",tb1.J200105 as tb1_J200105"
        sSql &= ",tb1.J200106 as tb1_J200106"
        sSql &= ",tb1.J200107 as tb1_J200107"
        sSql &= ",tb1.J200108 as tb1_J200108"
        sSql &= ",tb1.J200109 as tb1_J200109"
        sSql &= ",tb1.J200201 as tb1_J200201"
        sSql &= ",tb1.J200202 as tb1_J200202"
        sSql &= ",tb1.J200203 as tb1_J200203"
        sSql &= ",tb1.J200204 as tb1_J200204"
        sSql &= ",tb1.J200205 as tb1_J200205"
        sSql &= ",tb1.J200206 as tb1_J200206"
        sSql &= ",tb1.J200207 as tb1_J200207"
        sSql &= ",tb1.J200208 as tb1_J200208"
        sSql &= ",tb1.J200209 as tb1_J200209"
        sSql &= ",tb1.J200301 as tb1_J200301"
        sSql &= ",tb1.J200302 as tb1_J200302"
        sSql &= ",tb1.J200303 as tb1_J200303"
        sSql &= ",tb1.J200304 as tb1_J200304"
        sSql &= ",tb1.J200305 as tb1_J200305"
        sSql &= ",tb1.J200306 as tb1_J200306"
        sSql &= ",tb1.J200307 as tb1_J200307"
        sSql &= ",tb1.J200308 as tb1_J200308"
        sSql &= ",tb1.J200309 as tb1_J200309"
        sSql &= ",tb1.J200401 as tb1_J200401"
        sSql &= ",tb1.J200402 as tb1_J200402"
        sSql &= ",tb1.J200403 as tb1_J200403"
        sSql &= ",tb1.J200404 as tb1_J200404"
        sSql &= ",tb1.J200405 as tb1_J200405"
        sSql &= ",tb1.J200406 as tb1_J200406"
        sSql &= ",tb1.J200407 as tb1_J200407"
        sSql &= ",tb1.J200408 as tb1_J200408"
        sSql &= ",tb1.J200409 as tb1_J200409"
        sSql &= ",tb1.J204001 as tb1_J204001"
        sSql &= ",tb1.J204002 as tb1_J204002"
        sSql &= ",tb1.J204003 as tb1_J204003"
        sSql &= ",tb1.J204004 as tb1_J204004"
        sSql &= ",tb1.J204005 as tb1_J204005"
        sSql &= ",tb1.J204006 as tb1_J204006"
        sSql &= ",tb1.J204007 as tb1_J204007"
        sSql &= ",tb1.J204008 as tb1_J204008"
        sSql &= ",tb1.J204009 as tb1_J204009"
        sSql &= ",tb1.J204101 as tb1_J204101"
        sSql &= ",tb1.J204102 as tb1_J204102"
        sSql &= ",tb1.J204103 as tb1_J204103"
        sSql &= ",tb1.J204104 as tb1_J204104"
        sSql &= ",tb1.J204105 as tb1_J204105"
        sSql &= ",tb1.J204106 as tb1_J204106"
        sSql &= ",tb1.J204107 as tb1_J204107"
        sSql &= ",tb1.J204108 as tb1_J204108"
        sSql &= ",tb1.J204109 as tb1_J204109"
        sSql &= ",tb1.J204201 as tb1_J204201"
        sSql &= ",tb1.J204202 as tb1_J204202"
        sSql &= ",tb1.J204203 as tb1_J204203"
        sSql &= ",tb1.J204204 as tb1_J204204"
        sSql &= ",tb1.J204205 as tb1_J204205"
        sSql &= ",tb1.J204206 as tb1_J204206"
        sSql &= ",tb1.J204207 as tb1_J204207"
        sSql &= ",tb1.J204208 as tb1_J204208"
        sSql &= ",tb1.J204209 as tb1_J204209"
        sSql &= ",tb1.J204401 as tb1_J204401"
        sSql &= ",tb1.J204402 as tb1_J204402"
        sSql &= ",tb1.J204403 as tb1_J204403"
        sSql &= ",tb1.J204404 as tb1_J204404"
        sSql &= ",tb1.J204405 as tb1_J204405"
        sSql &= ",tb1.J204406 as tb1_J204406"
        sSql &= ",tb1.J204407 as tb1_J204407"
        sSql &= ",tb1.J204408 as tb1_J204408"
        sSql &= ",tb1.J204409 as tb1_J204409"
        sSql &= ",tb1.J204501 as tb1_J204501"
        sSql &= ",tb1.J204502 as tb1_J204502"
        sSql &= ",tb1.J204503 as tb1_J204503"
        sSql &= ",tb1.J204504 as tb1_J204504"
        sSql &= ",tb1.J204505 as tb1_J204505"
        sSql &= ",tb1.J204506 as tb1_J204506"
        sSql &= ",tb1.J204507 as tb1_J204507"
        sSql &= ",tb1.J204508 as tb1_J204508"
        sSql &= ",tb1.J204509 as tb1_J204509"
        sSql &= ",tb1.J204701 as tb1_J204701"
        sSql &= ",tb1.J204702 as tb1_J204702"
        sSql &= ",tb1.J204703 as tb1_J204703"
        sSql &= ",tb1.J204704 as tb1_J204704"
        sSql &= ",tb1.J204705 as tb1_J204705"
        sSql &= ",tb1.J204706 as tb1_J204706"
        sSql &= ",tb1.J204707 as tb1_J204707"
        sSql &= ",tb1.J204708 as tb1_J204708"
        sSql &= ",tb1.J204709 as tb1_J204709"
        sSql &= ",tb1.J204801 as tb1_J204801"
        sSql &= ",tb1.J204802 as tb1_J204802"
        sSql &= ",tb1.J204803 as tb1_J204803"
        sSql &= ",tb1.J204804 as tb1_J204804"
        sSql &= ",tb1.J204805 as tb1_J204805"
        sSql &= ",tb1.J204806 as tb1_J204806"
        sSql &= ",tb1.J204807 as tb1_J204807"
        sSql &= ",tb1.J204808 as tb1_J204808"
        sSql &= ",tb1.J204809 as tb1_J204809"
        sSql &= ",tb2.DIV as tb2_DIV"
        sSql &= ",tb2.J0001 as tb2_J0001"
        sSql &= ",tb2.J0002 as tb2_J0002"
        sSql &= ",tb2.J0003 as tb2_J0003"
        sSql &= ",tb2.J0004 as tb2_J0004"
        sSql &= ",tb2.J0040 as tb2_J0040"
        sSql &= ",tb2.J0041 as tb2_J0041"
        sSql &= ",tb2.J0044 as tb2_J0044"

        sSql &= " from JISY07001 as tb1"
        sSql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' With gikbn1 = 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With gikbn1 = 1, every insurer
        ' whose 保険者マスタ row has SEL = 1 matches, and any other value matches nothing. Only
        ' JISY07001 rows with DIV 01 are targets, so all work rows for one NENDO/TCD/HCD land in
        ' the same target row, each in its own column set.
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 01  and  tb2.DIV <= 9"

        Try
            dr = db.ExecuteSql2(sSql)

            'データが存在する場合
            If dr.HasRows Then
                ' One UPDATE is sent per joined row while the reader is still open.
                While dr.Read

                    'Update実行
                    Dim div1 As Integer = dr("tb2_DIV")

                    Dim sqlstr1 As String
                    sqlstr1 = "UPDATE JISY07001 SET "

                    ' Text values have single quotes doubled so they stay inside the SQL literal.
                    ' The numeric J0041 and J0044 are inserted unquoted.
                    sqlstr1 += " J2001" & div1.ToString("d2") & "='" + dr("tb2_J0001").ToString().Replace("'", "''") + "'"
                    sqlstr1 += ",J2002" & div1.ToString("d2") & "='" + dr("tb2_J0002").ToString().Replace("'", "''") + "'"
                    sqlstr1 += ",J2003" & div1.ToString("d2") & "='" + dr("tb2_J0003").ToString().Replace("'", "''") + "'"
                    sqlstr1 += ",J2004" & div1.ToString("d2") & "='" + dr("tb2_J0004").ToString().Replace("'", "''") + "'"
                    sqlstr1 += ",J2040" & div1.ToString("d2") & "='" + dr("tb2_J0040").ToString().Replace("'", "''") + "'"
                    sqlstr1 += ",J2041" & div1.ToString("d2") & "=" & dr("tb2_J0041")

                    sqlstr1 += ",J2044" & div1.ToString("d2") & "=" & dr("tb2_J0044")

                    ' J2045 is the product of J0041 and J0044, rounded by cm.Round and formatted
                    ' without decimals. For example, 3 and 1200 give 3600.
                    sqlstr1 &= ",J2045" & div1.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(CDec(dr("tb2_J0041") * dr("tb2_J0044")), 0, 1))

                    ' PKSEQ pins the update to the exact joined row, so this WHERE need not repeat
                    ' the NENDO/TCD/HCD match.
                    sqlstr1 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sqlstr1)

                End While
            End If

            J06002更23 = True

        Catch ex As Exception
            Throw New Exception("J06002更23 " & ex.Message, ex)
        Finally
            'リソースの開放
            If dr IsNot Nothing Then
                ' Dispose runs on both success and failure, so the reader is released even when an
                ' update throws.
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F111 for the same insurer scope as J06002更23. It returns True
    ''' or throws with the method name prefixed.
    ''' </summary>
    Public Function J06002更31(ByVal gikbn1 As Integer) As Boolean 'NO000
        Dim dr As OdbcDataReader = Nothing

        J06002更31 = False

        ' The delete runs before the Try, so a failure here propagates unwrapped. Since it has no
        ' WHERE, every earlier work row is removed, whatever its year or insurer.
        Dim sSql As String

        'WKテーブルの削除
        db.ExecuteSql("Delete From JISY07WK")

        'Sql文の作成
        sSql = "select "
        sSql &= " tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TUKI as tb1_TUKI"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.DIV as tb1_DIV"
        sSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sSql &= ",tb1.J0001 as tb1_J0001"
        sSql &= ",tb1.J0002 as tb1_J0002"
        sSql &= ",tb1.J0003 as tb1_J0003"
        sSql &= ",tb1.J0004 as tb1_J0004"
        sSql &= ",tb1.J0010 as tb1_J0010"
        sSql &= ",tb1.J0011 as tb1_J0011"
        sSql &= ",tb1.J0014 as tb1_J0014"
        sSql &= ",tb1.J0017 as tb1_J0017"

        ' Rows need a non-empty J0010, HCD 1 to 299 and DIV 1 to 18. Either their own J0011 or
        ' that of the row with DIV 18 higher must also be nonzero. A row is skipped when both are
        ' zero, or when its own value is zero and the companion row is missing. The gikbn1 scope
        ' works as in J06002更23.
        sSql &= " from JISY08F111 as tb1"

        'NO171
        'NO102-2対応 202110以降
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.J0010<>''  and  tb1.HCD between 001 and 299  and  tb1.DIV between 01 and 18  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F111 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        Try
            dr = db.ExecuteSql2(sSql)

            'データが存在する場合
            If dr.HasRows Then
                ' One INSERT is sent per selected row, in reader order.
                While dr.Read

                    'INSERT実行
                    Dim sqlstr1 As String

                    sqlstr1 = "insert into JISY07WK("
                    sqlstr1 &= "  NENDO"
                    sqlstr1 &= " ,TUKI"
                    sqlstr1 &= " ,TCD"
                    sqlstr1 &= " ,HCD"
                    sqlstr1 &= " ,DIV"
                    sqlstr1 &= " ,CHKKEY"
                    sqlstr1 &= " ,J0001"
                    sqlstr1 &= " ,J0002"
                    sqlstr1 &= " ,J0003"
                    sqlstr1 &= " ,J0004"
                    sqlstr1 &= " ,J0040"
                    sqlstr1 &= " ,J0041"
                    sqlstr1 &= " ,J0042"
                    sqlstr1 &= " ,J0044"
                    sqlstr1 &= " ,J0045"
                    sqlstr1 &= ")"

                    sqlstr1 &= " values("

                    ' Text columns are concatenated into quotes exactly as read.
                    sqlstr1 += " '" + dr("tb1_NENDO") + "'"

                    ' A null TUKI is written as SQL null rather than as a quoted value.
                    sqlstr1 += "," + IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI") & "'")

                    ' TCD, HCD and DIV are written unquoted, as numbers.
                    sqlstr1 &= "," & dr("tb1_TCD").ToString
                    sqlstr1 &= "," & dr("tb1_HCD").ToString
                    sqlstr1 &= "," & dr("tb1_DIV").ToString

                    sqlstr1 += ",'" + dr("tb1_CHKKEY") + "'"

                    sqlstr1 += ",'" + dr("tb1_J0001") + "'"
                    sqlstr1 += ",'" + dr("tb1_J0002") + "'"
                    sqlstr1 += ",'" + dr("tb1_J0003") + "'"
                    sqlstr1 += ",'" + dr("tb1_J0004") + "'"
                    ' J0010 goes into the work table's J0040 column, which J06002更23 copies to
                    ' J2040xx.
                    sqlstr1 += ",'" + dr("tb1_J0010") + "'"
                    ' J0041 is this row's J0011 minus J0014, plus what Refer2 returns for
                    ' J0011-J0014 on the row with DIV 18 higher. The + binds before &, so DIV 5
                    ' looks up DIV 23. With 10 - 2 here and Refer2 yielding 3, the value is 11.
                    sqlstr1 &= "," & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F111", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "")).ToString
                    ' J0042 and J0045 start at zero. J06002更23 computes J2045 itself rather than
                    ' reading J0045.
                    sqlstr1 &= ",0"
                    ' J0017 becomes J0044, the multiplier J06002更23 applies to J0041.
                    sqlstr1 &= "," & dr("tb1_J0017").ToString
                    sqlstr1 &= ",0"
                    sqlstr1 &= ");"

                    db.ExecuteSql(sqlstr1)

                End While
            End If

            J06002更31 = True

        Catch ex As Exception
            Throw New Exception("J06002更31 " & ex.Message, ex)
        Finally
            'リソースの開放
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try


    End Function

End Class
