' Builds the work table JISY07WK from JISY08F21D and then copies its rows into JISY07001.
' J06003更21 empties JISY07WK and inserts one work row for each qualifying JISY08F21D row with DIV
' 01–18, folding in figures from the partner row at DIV+18. J06003更13 joins JISY07WK to JISY07001
' on NENDO, TCD and HCD and writes each work row into the JISY07001 columns whose two-digit suffix
' equals the work row's DIV. Both methods filter by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gikbn1, so J06003更13 finds work rows only for keys that J06003更21 inserted under matching
' values. Each statement runs through db one row at a time, and each failure is rethrown with the
' method name in front.
Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True when every matched row has been updated, including when no row matches; any
    ''' failure is rethrown instead of returning False.
    ''' </summary>
    Public Function J06003更13(ByVal gikbn1 As Integer) As Boolean
        Dim rs10 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J100101 as tb1_J100101"
        SQL += ",tb1.J100102 as tb1_J100102"
        SQL += ",tb1.J100103 as tb1_J100103"
        SQL += ",tb1.J100104 as tb1_J100104"
        SQL += ",tb1.J100105 as tb1_J100105"
        SQL += ",tb1.J100106 as tb1_J100106"
        SQL += ",tb1.J100107 as tb1_J100107"
        SQL += ",tb1.J100108 as tb1_J100108"
        SQL += ",tb1.J100109 as tb1_J100109"
        SQL += ",tb1.J100110 as tb1_J100110"
        SQL += ",tb1.J100111 as tb1_J100111"
        SQL += ",tb1.J100112 as tb1_J100112"
        SQL += ",tb1.J100113 as tb1_J100113"
        SQL += ",tb1.J100114 as tb1_J100114"
        SQL += ",tb1.J100115 as tb1_J100115"
        SQL += ",tb1.J100201 as tb1_J100201"
        SQL += ",tb1.J100202 as tb1_J100202"
        SQL += ",tb1.J100203 as tb1_J100203"
        SQL += ",tb1.J100204 as tb1_J100204"
        SQL += ",tb1.J100205 as tb1_J100205"
        SQL += ",tb1.J100206 as tb1_J100206"
        SQL += ",tb1.J100207 as tb1_J100207"
        SQL += ",tb1.J100208 as tb1_J100208"
        SQL += ",tb1.J100209 as tb1_J100209"
        SQL += ",tb1.J100210 as tb1_J100210"
        SQL += ",tb1.J100211 as tb1_J100211"
        SQL += ",tb1.J100212 as tb1_J100212"
        SQL += ",tb1.J100213 as tb1_J100213"
        SQL += ",tb1.J100214 as tb1_J100214"
        SQL += ",tb1.J100215 as tb1_J100215"
        SQL += ",tb1.J100301 as tb1_J100301"
        SQL += ",tb1.J100302 as tb1_J100302"
        SQL += ",tb1.J100303 as tb1_J100303"
        SQL += ",tb1.J100304 as tb1_J100304"
        SQL += ",tb1.J100305 as tb1_J100305"
        SQL += ",tb1.J100306 as tb1_J100306"
        SQL += ",tb1.J100307 as tb1_J100307"
        SQL += ",tb1.J100308 as tb1_J100308"
        SQL += ",tb1.J100309 as tb1_J100309"
        SQL += ",tb1.J100310 as tb1_J100310"
        SQL += ",tb1.J100311 as tb1_J100311"
        SQL += ",tb1.J100312 as tb1_J100312"
        SQL += ",tb1.J100313 as tb1_J100313"
        SQL += ",tb1.J100314 as tb1_J100314"
        SQL += ",tb1.J100315 as tb1_J100315"
        SQL += ",tb1.J100401 as tb1_J100401"
        SQL += ",tb1.J100402 as tb1_J100402"
        SQL += ",tb1.J100403 as tb1_J100403"
        SQL += ",tb1.J100404 as tb1_J100404"
        SQL += ",tb1.J100405 as tb1_J100405"
        SQL += ",tb1.J100406 as tb1_J100406"
        SQL += ",tb1.J100407 as tb1_J100407"
        SQL += ",tb1.J100408 as tb1_J100408"
        SQL += ",tb1.J100409 as tb1_J100409"
        SQL += ",tb1.J100410 as tb1_J100410"
        SQL += ",tb1.J100411 as tb1_J100411"
        SQL += ",tb1.J100412 as tb1_J100412"
        SQL += ",tb1.J100413 as tb1_J100413"
        SQL += ",tb1.J100414 as tb1_J100414"
        SQL += ",tb1.J100415 as tb1_J100415"
        SQL += ",tb1.J104001 as tb1_J104001"
        SQL += ",tb1.J104002 as tb1_J104002"
        SQL += ",tb1.J104003 as tb1_J104003"
        SQL += ",tb1.J104004 as tb1_J104004"
        SQL += ",tb1.J104005 as tb1_J104005"
        SQL += ",tb1.J104006 as tb1_J104006"
        SQL += ",tb1.J104007 as tb1_J104007"
        SQL += ",tb1.J104008 as tb1_J104008"
        SQL += ",tb1.J104009 as tb1_J104009"
        SQL += ",tb1.J104010 as tb1_J104010"
        SQL += ",tb1.J104011 as tb1_J104011"
        SQL += ",tb1.J104012 as tb1_J104012"
        SQL += ",tb1.J104013 as tb1_J104013"
        SQL += ",tb1.J104014 as tb1_J104014"
        SQL += ",tb1.J104015 as tb1_J104015"
        SQL += ",tb1.J104101 as tb1_J104101"
        SQL += ",tb1.J104102 as tb1_J104102"
        SQL += ",tb1.J104103 as tb1_J104103"
        SQL += ",tb1.J104104 as tb1_J104104"
        SQL += ",tb1.J104105 as tb1_J104105"
        SQL += ",tb1.J104106 as tb1_J104106"
        SQL += ",tb1.J104107 as tb1_J104107"
        SQL += ",tb1.J104108 as tb1_J104108"
        SQL += ",tb1.J104109 as tb1_J104109"
        SQL += ",tb1.J104110 as tb1_J104110"
        SQL += ",tb1.J104111 as tb1_J104111"
        SQL += ",tb1.J104112 as tb1_J104112"
        SQL += ",tb1.J104113 as tb1_J104113"
        SQL += ",tb1.J104114 as tb1_J104114"
        SQL += ",tb1.J104115 as tb1_J104115"
        SQL += ",tb1.J104401 as tb1_J104401"
        SQL += ",tb1.J104402 as tb1_J104402"
        SQL += ",tb1.J104403 as tb1_J104403"
        SQL += ",tb1.J104404 as tb1_J104404"
        SQL += ",tb1.J104405 as tb1_J104405"
        SQL += ",tb1.J104406 as tb1_J104406"
        SQL += ",tb1.J104407 as tb1_J104407"
        SQL += ",tb1.J104408 as tb1_J104408"
        SQL += ",tb1.J104409 as tb1_J104409"
        SQL += ",tb1.J104410 as tb1_J104410"
        SQL += ",tb1.J104411 as tb1_J104411"
        SQL += ",tb1.J104412 as tb1_J104412"
        SQL += ",tb1.J104413 as tb1_J104413"
        SQL += ",tb1.J104414 as tb1_J104414"
        SQL += ",tb1.J104415 as tb1_J104415"
        SQL += ",tb1.J104501 as tb1_J104501"
        SQL += ",tb1.J104502 as tb1_J104502"
        SQL += ",tb1.J104503 as tb1_J104503"
        SQL += ",tb1.J104504 as tb1_J104504"
        SQL += ",tb1.J104505 as tb1_J104505"
        SQL += ",tb1.J104506 as tb1_J104506"
        SQL += ",tb1.J104507 as tb1_J104507"
        SQL += ",tb1.J104508 as tb1_J104508"
        SQL += ",tb1.J104509 as tb1_J104509"
        SQL += ",tb1.J104510 as tb1_J104510"
        SQL += ",tb1.J104511 as tb1_J104511"
        SQL += ",tb1.J104512 as tb1_J104512"
        SQL += ",tb1.J104513 as tb1_J104513"
        SQL += ",tb1.J104514 as tb1_J104514"
        SQL += ",tb1.J104515 as tb1_J104515"
        ' The tb2 columns are the source values for the UPDATE below. Of the tb1 columns, only
        ' PKSEQ is read inside the loop.
        SQL += ",tb2.DIV as tb2_DIV"
        SQL += ",tb2.J0001 as tb2_J0001"
        SQL += ",tb2.J0002 as tb2_J0002"
        SQL += ",tb2.J0003 as tb2_J0003"
        SQL += ",tb2.J0004 as tb2_J0004"
        SQL += ",tb2.J0040 as tb2_J0040"
        SQL += ",tb2.J0041 as tb2_J0041"
        SQL += ",tb2.J0044 as tb2_J0044"
        SQL += " from JISY07001 as tb1"
        SQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is written into the SQL as a literal, so the condition becomes "0 = 0" or "1 =
        ' 1". A value of 0 keeps only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A value of 1 keeps every insurer
        ' whose 保険者マスタ SEL is 1. Any other value matches no rows. The target is always the
        ' JISY07001 row with DIV 02, and tb2.DIV <= 15 keeps the suffix within 01–15.
        SQL += "  where" _
            & " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "  and " _
            & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and " _
            & " (" _
            & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
            & " or " _
            & "( " _
            & "(select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1))" _
            & " and " _
            & " tb1.NENDO = tb2.NENDO " _
            & " and " _
            & " tb1.TCD = tb2.TCD " _
            & " and " _
            & " tb1.HCD = tb2.HCD " _
            & " and " _
            & " tb1.DIV = 02 " _
            & " and " _
            & " tb2.DIV <= 15"
        Try
            rs10 = db.ExecuteSql2(SQL)
            If rs10.HasRows() Then
                Dim WDIV As Integer

                ' Each work row becomes a separate UPDATE, run while the reader is still open.
                While rs10.Read
                    ' WDIV picks which column group of the DIV 02 row receives the values. For
                    ' example, a work row with DIV 7 fills J100107, J100207 and so on, up to
                    ' J104507.
                    WDIV = rs10.Item("tb2_DIV")
                    SQL = "UPDATE JISY07001 SET "
                    ' "d2" zero-pads the suffix, so 7 becomes "07". Text values are quoted, and
                    ' any embedded single quotes are doubled.
                    SQL += " J1001" & WDIV.ToString("d2") & "='" + rs10.Item("tb2_J0001").ToString.Replace("'", "''") + "'"
                    SQL += ",J1002" & WDIV.ToString("d2") & "='" + rs10.Item("tb2_J0002").ToString.Replace("'", "''") + "'"
                    SQL += ",J1003" & WDIV.ToString("d2") & "='" + rs10.Item("tb2_J0003").ToString.Replace("'", "''") + "'"
                    SQL += ",J1004" & WDIV.ToString("d2") & "='" + rs10.Item("tb2_J0004").ToString.Replace("'", "''") + "'"
                    SQL += ",J1040" & WDIV.ToString("d2") & "='" + rs10.Item("tb2_J0040").ToString.Replace("'", "''") + "'"
                    ' J0041 and J0044 are inserted unquoted as numbers, so they must hold numeric
                    ' values.
                    SQL += ",J1041" & WDIV.ToString("d2") & "=" & rs10.Item("tb2_J0041")
                    SQL += ",J1044" & WDIV.ToString("d2") & "=" & rs10.Item("tb2_J0044")
                    ' J1045xx is J0041 × J0044, passed through cm.Round with arguments 0 and 1,
                    ' then formatted with no digit separators. For example, 12 × 3 gives 36.
                    SQL += ",J1045" & WDIV.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(rs10.Item("tb2_J0041") * rs10.Item("tb2_J0044"), 0, 1))
                    ' PKSEQ targets the single JISY07001 row that the select returned, so the
                    ' UPDATE does not need to repeat the NENDO/TCD/HCD condition.
                    SQL += " where PKSEQ = " & rs10.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL)
                End While
            End If
            J06003更13 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is added to
            ' the message.
            Throw New Exception("J06003更13 " & ex.Message, ex)
        Finally
            ' Disposal runs on success and on failure. rs10 stays Nothing if ExecuteSql2 threw.
            If rs10 IsNot Nothing Then
                rs10.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns True after JISY07WK has been rebuilt. An empty selection leaves the table empty and
    ''' still returns True.
    ''' </summary>
    Public Function J06003更21(ByVal gikbn1 As Integer) As Boolean
        Dim rs10 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The whole work table is cleared first, not just the selected keys. Any other keys
        ' already staged in JISY07WK are lost.
        db.ExecuteSql("Delete From JISY07WK")
        Dim SQL As String = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J0001 as tb1_J0001"
        SQL += ",tb1.J0002 as tb1_J0002"
        SQL += ",tb1.J0003 as tb1_J0003"
        SQL += ",tb1.J0004 as tb1_J0004"
        SQL += ",tb1.J0010 as tb1_J0010"
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0014 as tb1_J0014"
        SQL += ",tb1.J0017 as tb1_J0017"
        SQL += " from JISY08F21D as tb1"
        ' The gikbn1 insurer choice matches J06003更13. Rows must also have a non-empty J0010, HCD
        ' 1–299 and DIV 1–18. They also need a non-zero J0011 on either the row itself or its
        ' DIV+18 partner, so a row whose J0011 is 0 is still copied when the partner's is not.
        SQL += "  where" _
            & " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            & "  and " _
            & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and " _
            & " (" _
            & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
            & " or " _
            & "( " _
            & "(select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1)" _
            & ")" _
            & "  and " _
            & " tb1.J0010<>''" _
            & "  and " _
            & " tb1.HCD between 001 and 299" _
            & "  and " _
            & " tb1.DIV between 01 and 18" _
            & "  and " _
            & " (tb1.J0011<>0 " _
            & " or " _
            & " (" _
            & " (select J0011 from JISY08F21D where " _
            & " NENDO = tb1.NENDO " _
            & " and " _
            & " TCD = tb1.TCD " _
            & " and " _
            & " HCD = tb1.HCD " _
            & " and " _
            & " DIV = tb1.DIV+18) <>0" _
            & ")" _
            & ")" _
            & " "
        Try
            rs10 = db.ExecuteSql2(SQL)
            If rs10.HasRows() Then

                ' Each selected row produces one INSERT.
                While rs10.Read

                    ' J0040 receives the source J0010, J0044 receives J0017, and J0042 and J0045
                    ' are set to 0. J0045 is filled later by J06003更13 in JISY07001 rather than
                    ' here.
                    SQL = "insert into JISY07WK("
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
                    ' Text values are placed between quotes without doubling embedded quotes,
                    ' unlike the UPDATE in J06003更13.
                    SQL += " '" + rs10.Item("tb1_NENDO") + "'"
                    ' A null TUKI is written as SQL null rather than as a quoted empty value.
                    SQL += "," + IIf(IsDBNull(rs10.Item("tb1_TUKI")), "null", "'" & rs10.Item("tb1_TUKI") & "'")
                    SQL += "," & rs10.Item("tb1_TCD").ToString
                    SQL += "," & rs10.Item("tb1_HCD").ToString
                    SQL += "," & rs10.Item("tb1_DIV").ToString
                    SQL += ",'" + rs10.Item("tb1_CHKKEY") + "'"
                    SQL += ",'" + rs10.Item("tb1_J0001") + "'"
                    SQL += ",'" + rs10.Item("tb1_J0002") + "'"
                    SQL += ",'" + rs10.Item("tb1_J0003") + "'"
                    SQL += ",'" + rs10.Item("tb1_J0004") + "'"
                    SQL += ",'" + rs10.Item("tb1_J0010") + "'"
                    ' J0041 is this row's J0011 − J0014 plus the partner row's J0011 − J0014,
                    ' looked up through Refer2. Because + binds tighter than &, "DIV = " receives
                    ' the sum DIV+18, so DIV 3 looks up DIV 21. For example, J0011 100 and J0014
                    ' 20 with a partner difference of 30 gives 110.
                    SQL += "," & (rs10.Item("tb1_J0011") - rs10.Item("tb1_J0014") + Refer2("JISY08F21D", "J0011-J0014", "NENDO = '" & rs10.Item("tb1_NENDO") & "' And TCD = " & rs10.Item("tb1_TCD") & " And HCD = " & rs10.Item("tb1_HCD") & " And DIV = " & rs10.Item("tb1_DIV") + 18, "")).ToString
                    SQL += ",0"
                    SQL += "," & rs10.Item("tb1_J0017").ToString
                    SQL += ",0"
                    SQL += ");"

                    db.ExecuteSql(SQL)
                End While
            End If
            ' This return is reached only after every INSERT has succeeded.
            J06003更21 = True
        Catch ex As Exception
            ' The message prefix names this method, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J06003更21 " & ex.Message, ex)
        Finally
            ' The reader is released whether the inserts succeed or fail.
            If rs10 IsNot Nothing Then
                rs10.Dispose()
            End If
        End Try
    End Function
End Class
