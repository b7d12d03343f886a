' Copies per-division figures from JISY08F21A into the wide JISY07001A table in two steps, with
' JISY07WK as a work table between them. J06005更21 empties JISY07WK and refills it with one row
' per qualifying JISY08F21A row, adding in the values of the matching row whose DIV is 18 higher.
' J06005更13 then joins JISY07WK to JISY07001A and writes each work row into the JISY07001A column
' group named by its DIV. 更13 reads what 更21 writes, so 更21 must run first for the same selection.
' Both scope rows by the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus gikbn1, and
' rethrow failures inside their Try blocks with the function name prefixed.
Option Strict Off
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsKousin
    ''' <summary>
    ''' Moves JISY07WK values into JISY07001A by issuing one UPDATE per joined row, choosing the
    ''' target columns from the work row's DIV; returns True once every row is processed.
    ''' </summary>
    Function J06005更13(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        J06005更13 = False

        Dim strSQL As String
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J100101 as tb1_J100101"
        strSQL = strSQL & ",tb1.J100102 as tb1_J100102"
        strSQL = strSQL & ",tb1.J100103 as tb1_J100103"
        strSQL = strSQL & ",tb1.J100104 as tb1_J100104"
        strSQL = strSQL & ",tb1.J100105 as tb1_J100105"
        strSQL = strSQL & ",tb1.J100106 as tb1_J100106"
        strSQL = strSQL & ",tb1.J100107 as tb1_J100107"
        strSQL = strSQL & ",tb1.J100108 as tb1_J100108"
        strSQL = strSQL & ",tb1.J100109 as tb1_J100109"
        strSQL = strSQL & ",tb1.J100110 as tb1_J100110"
        strSQL = strSQL & ",tb1.J100111 as tb1_J100111"
        strSQL = strSQL & ",tb1.J100112 as tb1_J100112"
        strSQL = strSQL & ",tb1.J100113 as tb1_J100113"
        strSQL = strSQL & ",tb1.J100114 as tb1_J100114"
        strSQL = strSQL & ",tb1.J100115 as tb1_J100115"
        strSQL = strSQL & ",tb1.J100201 as tb1_J100201"
        strSQL = strSQL & ",tb1.J100202 as tb1_J100202"
        strSQL = strSQL & ",tb1.J100203 as tb1_J100203"
        strSQL = strSQL & ",tb1.J100204 as tb1_J100204"
        strSQL = strSQL & ",tb1.J100205 as tb1_J100205"
        strSQL = strSQL & ",tb1.J100206 as tb1_J100206"
        strSQL = strSQL & ",tb1.J100207 as tb1_J100207"
        strSQL = strSQL & ",tb1.J100208 as tb1_J100208"
        strSQL = strSQL & ",tb1.J100209 as tb1_J100209"
        strSQL = strSQL & ",tb1.J100210 as tb1_J100210"
        strSQL = strSQL & ",tb1.J100211 as tb1_J100211"
        strSQL = strSQL & ",tb1.J100212 as tb1_J100212"
        strSQL = strSQL & ",tb1.J100213 as tb1_J100213"
        strSQL = strSQL & ",tb1.J100214 as tb1_J100214"
        strSQL = strSQL & ",tb1.J100215 as tb1_J100215"
        strSQL = strSQL & ",tb1.J100301 as tb1_J100301"
        strSQL = strSQL & ",tb1.J100302 as tb1_J100302"
        strSQL = strSQL & ",tb1.J100303 as tb1_J100303"
        strSQL = strSQL & ",tb1.J100304 as tb1_J100304"
        strSQL = strSQL & ",tb1.J100305 as tb1_J100305"
        strSQL = strSQL & ",tb1.J100306 as tb1_J100306"
        strSQL = strSQL & ",tb1.J100307 as tb1_J100307"
        strSQL = strSQL & ",tb1.J100308 as tb1_J100308"
        strSQL = strSQL & ",tb1.J100309 as tb1_J100309"
        strSQL = strSQL & ",tb1.J100310 as tb1_J100310"
        strSQL = strSQL & ",tb1.J100311 as tb1_J100311"
        strSQL = strSQL & ",tb1.J100312 as tb1_J100312"
        strSQL = strSQL & ",tb1.J100313 as tb1_J100313"
        strSQL = strSQL & ",tb1.J100314 as tb1_J100314"
        strSQL = strSQL & ",tb1.J100315 as tb1_J100315"
        strSQL = strSQL & ",tb1.J100401 as tb1_J100401"
        strSQL = strSQL & ",tb1.J100402 as tb1_J100402"
        strSQL = strSQL & ",tb1.J100403 as tb1_J100403"
        strSQL = strSQL & ",tb1.J100404 as tb1_J100404"
        strSQL = strSQL & ",tb1.J100405 as tb1_J100405"
        strSQL = strSQL & ",tb1.J100406 as tb1_J100406"
        strSQL = strSQL & ",tb1.J100407 as tb1_J100407"
        strSQL = strSQL & ",tb1.J100408 as tb1_J100408"
        strSQL = strSQL & ",tb1.J100409 as tb1_J100409"
        strSQL = strSQL & ",tb1.J100410 as tb1_J100410"
        strSQL = strSQL & ",tb1.J100411 as tb1_J100411"
        strSQL = strSQL & ",tb1.J100412 as tb1_J100412"
        strSQL = strSQL & ",tb1.J100413 as tb1_J100413"
        strSQL = strSQL & ",tb1.J100414 as tb1_J100414"
        strSQL = strSQL & ",tb1.J100415 as tb1_J100415"
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"
        strSQL = strSQL & ",tb1.J104010 as tb1_J104010"
        strSQL = strSQL & ",tb1.J104011 as tb1_J104011"
        strSQL = strSQL & ",tb1.J104012 as tb1_J104012"
        strSQL = strSQL & ",tb1.J104013 as tb1_J104013"
        strSQL = strSQL & ",tb1.J104014 as tb1_J104014"
        strSQL = strSQL & ",tb1.J104015 as tb1_J104015"
        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"
        strSQL = strSQL & ",tb1.J104110 as tb1_J104110"
        strSQL = strSQL & ",tb1.J104111 as tb1_J104111"
        strSQL = strSQL & ",tb1.J104112 as tb1_J104112"
        strSQL = strSQL & ",tb1.J104113 as tb1_J104113"
        strSQL = strSQL & ",tb1.J104114 as tb1_J104114"
        strSQL = strSQL & ",tb1.J104115 as tb1_J104115"
        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"
        strSQL = strSQL & ",tb1.J104410 as tb1_J104410"
        strSQL = strSQL & ",tb1.J104411 as tb1_J104411"
        strSQL = strSQL & ",tb1.J104412 as tb1_J104412"
        strSQL = strSQL & ",tb1.J104413 as tb1_J104413"
        strSQL = strSQL & ",tb1.J104414 as tb1_J104414"
        strSQL = strSQL & ",tb1.J104415 as tb1_J104415"
        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"
        strSQL = strSQL & ",tb1.J104510 as tb1_J104510"
        strSQL = strSQL & ",tb1.J104511 as tb1_J104511"
        strSQL = strSQL & ",tb1.J104512 as tb1_J104512"
        strSQL = strSQL & ",tb1.J104513 as tb1_J104513"
        strSQL = strSQL & ",tb1.J104514 as tb1_J104514"
        strSQL = strSQL & ",tb1.J104515 as tb1_J104515"
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & " from JISY07001A as tb1"
        ' The join matches NENDO, TCD and HCD but not DIV, so one JISY07001A row pairs with every
        ' work row of the same key and receives one UPDATE per DIV, each filling a different
        ' column group.
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 = 0 limits the rows to the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; gikbn1 = 1 takes every
        ' HCD whose 保険者マスタ row has SEL = 1. Any other value satisfies neither branch, so nothing
        ' is selected or updated and the function still returns True.
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        strSQL = strSQL & " and  tb1.NENDO = tb2.NENDO "
        strSQL = strSQL & " and  tb1.TCD = tb2.TCD "
        strSQL = strSQL & " and  tb1.HCD = tb2.HCD "
        ' DIV <= 15 keeps the two-digit suffix within the 01 to 15 column groups; work rows with
        ' DIV 16 to 18 written by J06005更21 are not copied.
        strSQL = strSQL & " and  tb2.DIV <= 15"
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                Do Until dr.Read <> True
                    Dim intDiv As Integer
                    ' Option Strict Off lets the reader's Object value convert implicitly to
                    ' Integer for the "d2" formatting below.
                    intDiv = dr("tb2_DIV")

                    ' The column suffix is DIV padded to two digits. For DIV 7, J0001 goes to
                    ' J100107, J0040 to J104007 and J0044 to J104407. Text fields have single
                    ' quotes doubled, and a DBNull concatenated with "" becomes an empty string.
                    strSQL = "UPDATE JISY07001A SET "
                    strSQL = strSQL & " J1001" & intDiv.ToString("d2") & "='" & Replace(dr("tb2_J0001") & "", "'", "''") & "'"
                    strSQL = strSQL & ",J1002" & intDiv.ToString("d2") & "='" & Replace(dr("tb2_J0002") & "", "'", "''") & "'"
                    strSQL = strSQL & ",J1003" & intDiv.ToString("d2") & "='" & Replace(dr("tb2_J0003") & "", "'", "''") & "'"
                    strSQL = strSQL & ",J1004" & intDiv.ToString("d2") & "='" & Replace(dr("tb2_J0004") & "", "'", "''") & "'"
                    strSQL = strSQL & ",J1040" & intDiv.ToString("d2") & "='" & Replace(dr("tb2_J0040") & "", "'", "''") & "'"
                    ' J0041 and J0044 are written unquoted as numeric literals.
                    strSQL = strSQL & ",J1041" & intDiv.ToString("d2") & "=" & dr("tb2_J0041")
                    strSQL = strSQL & ",J1044" & intDiv.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J1045xx receives the product J0041 × J0044 passed through cm.Round with
                    ' arguments 0 and 1, formatted with no group separators and at least one
                    ' digit. For example, J0041 = 120 and J0044 = 3 give 360, which is written as
                    ' 360.
                    strSQL = strSQL & ",J1045" & intDiv.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(dr("tb2_J0041") * dr("tb2_J0044"), 0, 1))
                    ' PKSEQ pins the UPDATE to the one JISY07001A row of this pairing, so other
                    ' rows sharing the same NENDO/TCD/HCD are updated in their own iterations.
                    strSQL = strSQL & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                Loop
            End If
            ' On the success path GoTo jumps to the label at the end of the function; Finally
            ' still runs first and disposes the reader.
            J06005更13 = True
            GoTo exitSub
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains the function
            ' name so callers can tell which step failed.
            Throw New Exception("J06005更13" & " " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader never outlives the call.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
exitSub:
    End Function
    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F21A for the current selection, pairing each DIV 1 to 18 row
    ''' with its DIV+18 companion; returns True once all inserts are done.
    ''' </summary>
    Function J06005更21(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        J06005更21 = False

        Dim strSQL As String

        ' The delete runs before the Try, so a failure here propagates without the name prefix. It
        ' removes every work row, not only those in the current selection, so a following
        ' J06005更13 sees only the rows this call inserts.
        db.ExecuteSql("Delete From JISY07WK")

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & " from JISY08F21A as tb1"
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Same gikbn1 rule as J06005更13: 0 means one insurer, 1 means every SEL = 1 insurer, and
        ' any other value selects nothing.
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' Rows need a non-empty J0010, HCD from 1 to 299 and DIV from 1 to 18; DIV 19 to 36 rows
        ' are reached only as companions.
        strSQL = strSQL & " and  tb1.J0010<>'' "
        strSQL = strSQL & " and  tb1.HCD between 001 and 299 "
        strSQL = strSQL & " and  tb1.DIV between 01 and 18 "
        ' A row is kept if its own J0011 is nonzero or its DIV+18 companion's J0011 is nonzero.
        ' When no companion exists the subquery yields NULL, the comparison is not true, and only
        ' the row's own J0011 decides. For example, a DIV 4 row with J0011 = 0 is kept when the
        ' DIV 22 row has J0011 = 30.
        strSQL = strSQL & " and  (tb1.J0011<>0 "
        strSQL = strSQL & " or  ( (select J0011 from JISY08F21A where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                Do Until dr.Read <> True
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
                    strSQL = strSQL & " '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
                    ' A null TUKI stays SQL null, while null text fields below become empty
                    ' strings through the & "" concatenation.
                    strSQL = strSQL & "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", ("'" & Replace(dr("tb1_TUKI") & "", "'", "''") & "'"))
                    strSQL = strSQL & "," & dr("tb1_TCD").ToString
                    strSQL = strSQL & "," & dr("tb1_HCD").ToString
                    strSQL = strSQL & "," & dr("tb1_DIV").ToString
                    strSQL = strSQL & ",'" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"
                    strSQL = strSQL & ",'" & Replace(dr("tb1_J0001") & "", "'", "''") & "'"
                    strSQL = strSQL & ",'" & Replace(dr("tb1_J0002") & "", "'", "''") & "'"
                    strSQL = strSQL & ",'" & Replace(dr("tb1_J0003") & "", "'", "''") & "'"
                    strSQL = strSQL & ",'" & Replace(dr("tb1_J0004") & "", "'", "''") & "'"
                    strSQL = strSQL & ",'" & Replace(dr("tb1_J0010") & "", "'", "''") & "'"
                    ' J0041 is this row's J0011 - J0014 plus the same difference from the DIV+18
                    ' companion, fetched by Refer2. Example: DIV 5 with J0011 = 100 and J0014 =
                    ' 20, plus DIV 23 with J0011 = 50 and J0014 = 10, gives 80 + 40 = 120. The
                    ' arithmetic is late-bound on Object under Option Strict Off.
                    strSQL = strSQL & "," & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F21A", "J0011-J0014", "NENDO = '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & (dr("tb1_DIV") + 18), "")).ToString
                    ' J0042 and J0045 are fixed at 0 and J0044 takes J0017. J06005更13 reads J0041
                    ' and J0044 and computes its own product rather than reading J0045.
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & "," & dr("tb1_J0017").ToString
                    strSQL = strSQL & ",0"
                    strSQL = strSQL & ");"

                    db.ExecuteSql(strSQL)

                Loop
            End If
            ' On the success path the function returns True through the end label after Finally
            ' disposes the reader; failures are rethrown by the Catch below.
            J06005更21 = True
            GoTo exitSub
        Catch ex As Exception
            Throw New Exception("J06005更21" & " " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
exitSub:
    End Function
End Class
