' Copies per-division figures from JISY08F21B into JISY07001B in two steps, using the work table
' JISY07WK. J06006更21 empties JISY07WK and inserts one row for each qualifying JISY08F21B division
' row, netting J0011 minus J0014 over that division and its partner division 18 higher. J06006更13
' then joins JISY07001B to those work rows and writes each one into the column group whose
' two-digit suffix is its DIV. Both methods pick rows by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' the gikbn1 switch, so 更21 must run before 更13 with the same selection.
Option Strict Off
Option Explicit On
Imports System

Imports System.Data.Odbc


Partial Public Class ClsKousin

    ''' <summary>
    ''' Spreads the JISY07WK work rows into JISY07001B. Each work row updates one group of eight
    ''' columns, J1001xx through J1045xx, on every matching JISY07001B row, where xx is the work
    ''' row's DIV.
    ''' </summary>
    Public Function J06006更13(ByVal gikbn1 As Integer) As Boolean


        Dim rs As OdbcDataReader = Nothing '共通関数から取得したRecordsetを保存するRecordset変数
        Dim sSQL As String
        Dim strSQL As String
        ' The work row's division number, written as two digits, chooses which column group the
        ' UPDATE writes.
        Dim DIV As Integer
        Dim cnt As Integer

        ' The Catch block rethrows, so callers get True or an exception, never a False return.
        J06006更13 = False

        ' Of the JISY07001B fields, the loop uses only PKSEQ, to target the UPDATE. The work-table
        ' fields supply the values.
        sSQL = "select "
        sSQL = sSQL & " tb1.PKSEQ as tb1_PKSEQ"
        sSQL = sSQL & ",tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.DIV as tb1_DIV"
        sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL = sSQL & ",tb1.J100101 as tb1_J100101"
        sSQL = sSQL & ",tb1.J100102 as tb1_J100102"
        sSQL = sSQL & ",tb1.J100103 as tb1_J100103"
        sSQL = sSQL & ",tb1.J100104 as tb1_J100104"
        sSQL = sSQL & ",tb1.J100105 as tb1_J100105"
        sSQL = sSQL & ",tb1.J100106 as tb1_J100106"
        sSQL = sSQL & ",tb1.J100107 as tb1_J100107"
        sSQL = sSQL & ",tb1.J100108 as tb1_J100108"
        sSQL = sSQL & ",tb1.J100109 as tb1_J100109"
        sSQL = sSQL & ",tb1.J100110 as tb1_J100110"
        sSQL = sSQL & ",tb1.J100111 as tb1_J100111"
        sSQL = sSQL & ",tb1.J100112 as tb1_J100112"
        sSQL = sSQL & ",tb1.J100113 as tb1_J100113"
        sSQL = sSQL & ",tb1.J100114 as tb1_J100114"
        sSQL = sSQL & ",tb1.J100115 as tb1_J100115"
        sSQL = sSQL & ",tb1.J100201 as tb1_J100201"
        sSQL = sSQL & ",tb1.J100202 as tb1_J100202"
        sSQL = sSQL & ",tb1.J100203 as tb1_J100203"
        sSQL = sSQL & ",tb1.J100204 as tb1_J100204"
        sSQL = sSQL & ",tb1.J100205 as tb1_J100205"
        sSQL = sSQL & ",tb1.J100206 as tb1_J100206"
        sSQL = sSQL & ",tb1.J100207 as tb1_J100207"
        sSQL = sSQL & ",tb1.J100208 as tb1_J100208"
        sSQL = sSQL & ",tb1.J100209 as tb1_J100209"
        sSQL = sSQL & ",tb1.J100210 as tb1_J100210"
        sSQL = sSQL & ",tb1.J100211 as tb1_J100211"
        sSQL = sSQL & ",tb1.J100212 as tb1_J100212"
        sSQL = sSQL & ",tb1.J100213 as tb1_J100213"
        sSQL = sSQL & ",tb1.J100214 as tb1_J100214"
        sSQL = sSQL & ",tb1.J100215 as tb1_J100215"
        sSQL = sSQL & ",tb1.J100301 as tb1_J100301"
        sSQL = sSQL & ",tb1.J100302 as tb1_J100302"
        sSQL = sSQL & ",tb1.J100303 as tb1_J100303"
        sSQL = sSQL & ",tb1.J100304 as tb1_J100304"
        sSQL = sSQL & ",tb1.J100305 as tb1_J100305"
        sSQL = sSQL & ",tb1.J100306 as tb1_J100306"
        sSQL = sSQL & ",tb1.J100307 as tb1_J100307"
        sSQL = sSQL & ",tb1.J100308 as tb1_J100308"
        sSQL = sSQL & ",tb1.J100309 as tb1_J100309"
        sSQL = sSQL & ",tb1.J100310 as tb1_J100310"
        sSQL = sSQL & ",tb1.J100311 as tb1_J100311"
        sSQL = sSQL & ",tb1.J100312 as tb1_J100312"
        sSQL = sSQL & ",tb1.J100313 as tb1_J100313"
        sSQL = sSQL & ",tb1.J100314 as tb1_J100314"
        sSQL = sSQL & ",tb1.J100315 as tb1_J100315"
        sSQL = sSQL & ",tb1.J100401 as tb1_J100401"
        sSQL = sSQL & ",tb1.J100402 as tb1_J100402"
        sSQL = sSQL & ",tb1.J100403 as tb1_J100403"
        sSQL = sSQL & ",tb1.J100404 as tb1_J100404"
        sSQL = sSQL & ",tb1.J100405 as tb1_J100405"
        sSQL = sSQL & ",tb1.J100406 as tb1_J100406"
        sSQL = sSQL & ",tb1.J100407 as tb1_J100407"
        sSQL = sSQL & ",tb1.J100408 as tb1_J100408"
        sSQL = sSQL & ",tb1.J100409 as tb1_J100409"
        sSQL = sSQL & ",tb1.J100410 as tb1_J100410"
        sSQL = sSQL & ",tb1.J100411 as tb1_J100411"
        sSQL = sSQL & ",tb1.J100412 as tb1_J100412"
        sSQL = sSQL & ",tb1.J100413 as tb1_J100413"
        sSQL = sSQL & ",tb1.J100414 as tb1_J100414"
        sSQL = sSQL & ",tb1.J100415 as tb1_J100415"
        sSQL = sSQL & ",tb1.J104001 as tb1_J104001"
        sSQL = sSQL & ",tb1.J104002 as tb1_J104002"
        sSQL = sSQL & ",tb1.J104003 as tb1_J104003"
        sSQL = sSQL & ",tb1.J104004 as tb1_J104004"
        sSQL = sSQL & ",tb1.J104005 as tb1_J104005"
        sSQL = sSQL & ",tb1.J104006 as tb1_J104006"
        sSQL = sSQL & ",tb1.J104007 as tb1_J104007"
        sSQL = sSQL & ",tb1.J104008 as tb1_J104008"
        sSQL = sSQL & ",tb1.J104009 as tb1_J104009"
        sSQL = sSQL & ",tb1.J104010 as tb1_J104010"
        sSQL = sSQL & ",tb1.J104011 as tb1_J104011"
        sSQL = sSQL & ",tb1.J104012 as tb1_J104012"
        sSQL = sSQL & ",tb1.J104013 as tb1_J104013"
        sSQL = sSQL & ",tb1.J104014 as tb1_J104014"
        sSQL = sSQL & ",tb1.J104015 as tb1_J104015"
        sSQL = sSQL & ",tb1.J104101 as tb1_J104101"
        sSQL = sSQL & ",tb1.J104102 as tb1_J104102"
        sSQL = sSQL & ",tb1.J104103 as tb1_J104103"
        sSQL = sSQL & ",tb1.J104104 as tb1_J104104"
        sSQL = sSQL & ",tb1.J104105 as tb1_J104105"
        sSQL = sSQL & ",tb1.J104106 as tb1_J104106"
        sSQL = sSQL & ",tb1.J104107 as tb1_J104107"
        sSQL = sSQL & ",tb1.J104108 as tb1_J104108"
        sSQL = sSQL & ",tb1.J104109 as tb1_J104109"
        sSQL = sSQL & ",tb1.J104110 as tb1_J104110"
        sSQL = sSQL & ",tb1.J104111 as tb1_J104111"
        sSQL = sSQL & ",tb1.J104112 as tb1_J104112"
        sSQL = sSQL & ",tb1.J104113 as tb1_J104113"
        sSQL = sSQL & ",tb1.J104114 as tb1_J104114"
        sSQL = sSQL & ",tb1.J104115 as tb1_J104115"
        sSQL = sSQL & ",tb1.J104401 as tb1_J104401"
        sSQL = sSQL & ",tb1.J104402 as tb1_J104402"
        sSQL = sSQL & ",tb1.J104403 as tb1_J104403"
        sSQL = sSQL & ",tb1.J104404 as tb1_J104404"
        sSQL = sSQL & ",tb1.J104405 as tb1_J104405"
        sSQL = sSQL & ",tb1.J104406 as tb1_J104406"
        sSQL = sSQL & ",tb1.J104407 as tb1_J104407"
        sSQL = sSQL & ",tb1.J104408 as tb1_J104408"
        sSQL = sSQL & ",tb1.J104409 as tb1_J104409"
        sSQL = sSQL & ",tb1.J104410 as tb1_J104410"
        sSQL = sSQL & ",tb1.J104411 as tb1_J104411"
        sSQL = sSQL & ",tb1.J104412 as tb1_J104412"
        sSQL = sSQL & ",tb1.J104413 as tb1_J104413"
        sSQL = sSQL & ",tb1.J104414 as tb1_J104414"
        sSQL = sSQL & ",tb1.J104415 as tb1_J104415"
        sSQL = sSQL & ",tb1.J104501 as tb1_J104501"
        sSQL = sSQL & ",tb1.J104502 as tb1_J104502"
        sSQL = sSQL & ",tb1.J104503 as tb1_J104503"
        sSQL = sSQL & ",tb1.J104504 as tb1_J104504"
        sSQL = sSQL & ",tb1.J104505 as tb1_J104505"
        sSQL = sSQL & ",tb1.J104506 as tb1_J104506"
        sSQL = sSQL & ",tb1.J104507 as tb1_J104507"
        sSQL = sSQL & ",tb1.J104508 as tb1_J104508"
        sSQL = sSQL & ",tb1.J104509 as tb1_J104509"
        sSQL = sSQL & ",tb1.J104510 as tb1_J104510"
        sSQL = sSQL & ",tb1.J104511 as tb1_J104511"
        sSQL = sSQL & ",tb1.J104512 as tb1_J104512"
        sSQL = sSQL & ",tb1.J104513 as tb1_J104513"
        sSQL = sSQL & ",tb1.J104514 as tb1_J104514"
        sSQL = sSQL & ",tb1.J104515 as tb1_J104515"
        sSQL = sSQL & ",tb2.DIV as tb2_DIV"      '性別人数(1)
        sSQL = sSQL & ",tb2.J0001 as tb2_J0001"  '診療識別(1)
        sSQL = sSQL & ",tb2.J0002 as tb2_J0002"  '決定支給ｺｰﾄﾞ
        sSQL = sSQL & ",tb2.J0003 as tb2_J0003"  '一部負担金ｺｰﾄﾞ
        sSQL = sSQL & ",tb2.J0004 as tb2_J0004"  '患者負担額ｺｰﾄﾞ
        sSQL = sSQL & ",tb2.J0040 as tb2_J0040"  '合計金額ｺｰﾄﾞ
        sSQL = sSQL & ",tb2.J0041 as tb2_J0041"  '回数
        sSQL = sSQL & ",tb2.J0044 as tb2_J0044"  '点数
        sSQL = sSQL & " from JISY07001B as tb1"
        ' Every JISY07001B row is paired with every work row of the same year, prefecture and
        ' insurer, so one target row receives one UPDATE per work-row division.
        sSQL = sSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' With gikbn1 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With gikbn1 = 1 every insurer
        ' of the prefecture whose 保険者マスタ.SEL is 1 is taken. Any other value matches no rows, so
        ' nothing is updated and the method returns True. DIV <= 15 keeps the suffix within the
        ' selected column groups 01 to 15.
        sSQL = sSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & _
                " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
                " and  tb1.NENDO = tb2.NENDO " & _
                " and  tb1.TCD = tb2.TCD " & _
                " and  tb1.HCD = tb2.HCD " & _
                " and  tb2.DIV <= 15"

        Try

            ' The reader stays open while the loop runs one UPDATE per row through db.ExecuteSql.
            rs = db.ExecuteSql2(sSQL)

            ' An empty selection skips the loop and still counts as success.
            If rs.HasRows Then
                Do Until rs.Read = False


                    ' For example, DIV = 3 gives the suffix "03", so the columns written are
                    ' J100103, J100203, and so on up to J104503.
                    DIV = rs.Item("tb2_DIV")

                    strSQL = "UPDATE JISY07001B SET "
                    ' Code columns are written as quoted text, with embedded single quotes doubled
                    ' so that the literal stays closed.
                    strSQL = strSQL & " J1001" & DIV.ToString("d2") & "='" + rs.Item("tb2_J0001").ToString().Replace("'", "''") + "'"
                    strSQL = strSQL & ",J1002" & DIV.ToString("d2") & "='" + rs.Item("tb2_J0002").ToString().Replace("'", "''") + "'"
                    strSQL = strSQL & ",J1003" & DIV.ToString("d2") & "='" + rs.Item("tb2_J0003").ToString().Replace("'", "''") + "'"
                    strSQL = strSQL & ",J1004" & DIV.ToString("d2") & "='" + rs.Item("tb2_J0004").ToString().Replace("'", "''") + "'"
                    strSQL = strSQL & ",J1040" & DIV.ToString("d2") & "='" + rs.Item("tb2_J0040").ToString().Replace("'", "''") + "'"
                    ' Count and point values are appended unquoted, as numbers. J1044xx takes
                    ' J0044. The statement after J1044xx stores J1045xx as J0041 times J0044,
                    ' passed through cm.Round and formatted as digits only with no separators. For
                    ' example, 3 × 125 gives 375.
                    strSQL = strSQL & ",J1041" & DIV.ToString("d2") & "=" & rs.Item("tb2_J0041")
                    strSQL = strSQL & ",J1044" & DIV.ToString("d2") & "=" & rs.Item("tb2_J0044")

                    '-- 1)	J1045xx=J0041*J0044						1
                    strSQL = strSQL & ",J1045" & DIV.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(rs.Item("tb2_J0041") * rs.Item("tb2_J0044"), 0, 1))

                    ' PKSEQ limits each UPDATE to the single JISY07001B row in the current join
                    ' pair.
                    strSQL = strSQL & " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                Loop
            End If
            ' Reached only after every UPDATE has run without throwing.
            J06006更13 = True


        Catch ex As Exception

            ' The method name is prefixed to the message so the caller can tell which step failed.
            ' The original exception is kept as InnerException.
            Throw New Exception("J06006更13 " & ex.Message, ex)


        Finally

            '**********************************************
            'RecordSetのClose
            '**********************************************
            If rs IsNot Nothing Then
                ' The reader is disposed on both success and failure.
                rs.Dispose()
            End If

        End Try

    End Function


    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F21B for the current selection. It writes one work row per
    ''' division 1 to 18 that has a nonzero J0011 itself or in its partner row DIV + 18. J06006更13
    ''' later reads these rows.
    ''' </summary>
    Public Function J06006更21(ByVal gikbn1 As Integer) As Boolean


        Dim rs As OdbcDataReader = Nothing '共通関数から取得したRecordsetを保存するRecordset変数
        Dim sSQL As String
        Dim strSQL As String

        ' The JISY07WK delete below runs before the Try, so a failure there propagates unwrapped,
        ' without the method-name prefix.
        J06006更21 = False

        ''明細資格ﾜｰｸの全件削除
        db.ExecuteSql("Delete From JISY07WK")

        ' The query reads keys, the four code fields, J0010, and the amounts J0011, J0014 and
        ' J0017 that feed the work row's numeric columns.
        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.DIV as tb1_DIV"
        sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL = sSQL & ",tb1.J0001 as tb1_J0001"  '診療識別(1)
        sSQL = sSQL & ",tb1.J0002 as tb1_J0002"  '決定支給ｺｰﾄﾞ
        sSQL = sSQL & ",tb1.J0003 as tb1_J0003"  '一部負担金ｺｰﾄﾞ
        sSQL = sSQL & ",tb1.J0004 as tb1_J0004"  '患者負担額ｺｰﾄﾞ
        sSQL = sSQL & ",tb1.J0010 as tb1_J0010"  '費用額ｺｰﾄﾞ
        sSQL = sSQL & ",tb1.J0011 as tb1_J0011"  '５０音順
        sSQL = sSQL & ",tb1.J0014 as tb1_J0014"  '費用額計(2)
        sSQL = sSQL & ",tb1.J0017 as tb1_J0017"  '給付額計
        sSQL = sSQL & " from JISY08F21B as tb1"
        ' The gikbn1 switch behaves as in J06006更13. The query also requires a non-empty J0010,
        ' HCD from 1 to 299 and DIV from 1 to 18. The subquery checks the partner row with DIV +
        ' 18. If no partner exists, the subquery yields NULL and the comparison is not true, so
        ' only J0011 <> 0 can admit the row.
        sSQL = sSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & _
                " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " & _
                " and  tb1.J0010<>'' " & _
                " and  tb1.HCD between 001 and 299 " & _
                " and  tb1.DIV between 01 and 18 " & _
                " and  (tb1.J0011<>0 " & _
               " or " & _
               " ( (select J0011 from JISY08F21B where " & _
               " NENDO = tb1.NENDO " & _
               " and  TCD = tb1.TCD " & _
               " and  HCD = tb1.HCD " & _
               " and  DIV = tb1.DIV+18) <>0)) "

        Try

            ' Each qualifying source row produces exactly one INSERT.
            rs = db.ExecuteSql2(sSQL)

            If rs.HasRows Then
                ' The rows are read forward only, and each row's INSERT is run before the next
                ' Read.
                Do Until rs.Read = False

                    '**********************************************************
                    'レコードの新規作成
                    '**********************************************************
                    strSQL = "insert into JISY07WK("
                    strSQL = strSQL & "  NENDO"
                    strSQL = strSQL & " ,TUKI"
                    strSQL = strSQL & " ,TCD"
                    strSQL = strSQL & " ,HCD"
                    strSQL = strSQL & " ,DIV"
                    strSQL = strSQL & " ,CHKKEY"
                    strSQL = strSQL & " ,J0001"
                    strSQL = strSQL & " ,J0002"
                    strSQL = strSQL & " ,J0003"
                    strSQL = strSQL & " ,J0004"
                    strSQL = strSQL & " ,J0040"
                    strSQL = strSQL & " ,J0041"
                    strSQL = strSQL & " ,J0042"
                    strSQL = strSQL & " ,J0044"
                    strSQL = strSQL & " ,J0045"
                    strSQL = strSQL & ")"
                    strSQL = strSQL & " values("
                    ' A null TUKI is written as SQL null rather than a quoted empty value. TCD,
                    ' HCD and DIV are appended unquoted, as numbers.
                    strSQL = strSQL & " '" + rs.Item("tb1_NENDO") + "'"
                    strSQL = strSQL & "," & IIf(IsDBNull(rs.Item("tb1_TUKI")), "null", "'" & rs.Item("tb1_TUKI") & "'")
                    strSQL = strSQL & "," & rs.Item("tb1_TCD").ToString
                    strSQL = strSQL & "," & rs.Item("tb1_HCD").ToString
                    strSQL = strSQL & "," & rs.Item("tb1_DIV").ToString
                    ' CHKKEY and the code fields are copied as quoted text.
                    strSQL = strSQL & ",'" + rs.Item("tb1_CHKKEY") + "'"
                    strSQL = strSQL & ",'" + rs.Item("tb1_J0001") + "'"  '診療識別(1)
                    strSQL = strSQL & ",'" + rs.Item("tb1_J0002") + "'"  '決定支給ｺｰﾄﾞ
                    strSQL = strSQL & ",'" + rs.Item("tb1_J0003") + "'"  '一部負担金ｺｰﾄﾞ
                    strSQL = strSQL & ",'" + rs.Item("tb1_J0004") + "'"  '患者負担額ｺｰﾄﾞ
                    strSQL = strSQL & ",'" + rs.Item("tb1_J0010") + "'"  '費用額ｺｰﾄﾞ
                    ' J0041 is this row's J0011 - J0014 plus the value Refer2 returns for
                    ' J0011-J0014 on the partner row. In the filter, "+ 18" binds before "&", so
                    ' DIV 5 looks up "DIV = 23". For example, J0011 = 10 and J0014 = 4, with a
                    ' partner result of 2, gives 8.
                    strSQL = strSQL & "," & (rs.Item("tb1_J0011") - rs.Item("tb1_J0014") + Refer2("JISY08F21B", "J0011-J0014", ("NENDO = '" & rs.Item("tb1_NENDO") & "' And TCD = " & rs.Item("tb1_TCD") & " And HCD = " & rs.Item("tb1_HCD") & " And DIV = " & rs.Item("tb1_DIV") + 18), "")).ToString '費用額計(2)
                    ' J0042 starts at zero.
                    strSQL = strSQL & ",0" '件数
                    ' J0017 goes into J0044. J06006更13 multiplies it by J0041 to get J1045xx.
                    strSQL = strSQL & "," & rs.Item("tb1_J0017").ToString '給付額計
                    ' J0045 is set to zero here. J06006更13 computes the product itself and never
                    ' reads this column.
                    strSQL = strSQL & ",0" '被保険者分
                    strSQL = strSQL & ");"
                    ' Each INSERT runs as soon as it is built, so rows inserted before a failure
                    ' remain in JISY07WK.
                    db.ExecuteSql(strSQL)

                Loop

            End If


            ' Success is reported even when no source row qualified. JISY07WK is then simply left
            ' empty.
            J06006更21 = True


        Catch ex As Exception

            ' The method name is added to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J06006更21 " & ex.Message, ex)


        Finally

            '**********************************************
            'RecordSetのClose
            '**********************************************
            If rs IsNot Nothing Then
                ' The reader is released whether the inserts succeed or throw.
                rs.Dispose()
            End If

        End Try

    End Function


End Class
