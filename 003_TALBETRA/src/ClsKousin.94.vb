' Clears a block of detail columns on selected JISY07001 rows for the current year and prefecture.
' A select finds the target rows, and each one is then blanked or zeroed by its own UPDATE keyed
' on PKSEQ. The filter values come from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which must be set before the call. The gikbn1 flag picks between matching one insurer number and
' matching every insurer whose 保険者マスタ row has SEL = 1. Both statements run through the shared db
' object: ExecuteSql2 returns a reader, and ExecuteSql runs each update while that reader is still
' open.
Imports TALBETRA.ClsKyoutu
Imports System.Data.Common
Imports System.Data.Odbc


Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matching row has been updated, including when no row matches. On any
    ''' failure it throws instead of returning False. A gikbn1 of 0 targets the single insurer in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A gikbn1 of 1 targets every insurer in the prefecture flagged SEL = 1. Any
    ''' other value makes both branches of the filter false, so nothing is updated and True is still
    ''' returned.
    ''' </summary>
    Public Function J06001Z更12(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it. It stays
        ' Nothing if ExecuteSql2 throws before assigning it.
        Dim dataSet As OdbcDataReader = Nothing
        ' Starts as False and is set to True only after the loop finishes. The Catch block
        ' rethrows, so a caller never actually receives False from this method.
        Dim ret As Boolean = False

        ' Of all the selected columns, only tb1_PKSEQ is read back from the reader. The J-columns
        ' listed here are not used by the loop, and the J1042xx, J1047xx and J1048xx groups are
        ' not touched by the UPDATE either.
        Dim strSQL As String = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"
        strSQL &= ",tb1.J100110 as tb1_J100110"
        strSQL &= ",tb1.J100111 as tb1_J100111"
        strSQL &= ",tb1.J100112 as tb1_J100112"
        strSQL &= ",tb1.J100113 as tb1_J100113"
        strSQL &= ",tb1.J100114 as tb1_J100114"
        strSQL &= ",tb1.J100115 as tb1_J100115"
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"
        strSQL &= ",tb1.J100210 as tb1_J100210"
        strSQL &= ",tb1.J100211 as tb1_J100211"
        strSQL &= ",tb1.J100212 as tb1_J100212"
        strSQL &= ",tb1.J100213 as tb1_J100213"
        strSQL &= ",tb1.J100214 as tb1_J100214"
        strSQL &= ",tb1.J100215 as tb1_J100215"
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"
        strSQL &= ",tb1.J100310 as tb1_J100310"
        strSQL &= ",tb1.J100311 as tb1_J100311"
        strSQL &= ",tb1.J100312 as tb1_J100312"
        strSQL &= ",tb1.J100313 as tb1_J100313"
        strSQL &= ",tb1.J100314 as tb1_J100314"
        strSQL &= ",tb1.J100315 as tb1_J100315"
        strSQL &= ",tb1.J100401 as tb1_J100401"
        strSQL &= ",tb1.J100402 as tb1_J100402"
        strSQL &= ",tb1.J100403 as tb1_J100403"
        strSQL &= ",tb1.J100404 as tb1_J100404"
        strSQL &= ",tb1.J100405 as tb1_J100405"
        strSQL &= ",tb1.J100406 as tb1_J100406"
        strSQL &= ",tb1.J100407 as tb1_J100407"
        strSQL &= ",tb1.J100408 as tb1_J100408"
        strSQL &= ",tb1.J100409 as tb1_J100409"
        strSQL &= ",tb1.J100410 as tb1_J100410"
        strSQL &= ",tb1.J100411 as tb1_J100411"
        strSQL &= ",tb1.J100412 as tb1_J100412"
        strSQL &= ",tb1.J100413 as tb1_J100413"
        strSQL &= ",tb1.J100414 as tb1_J100414"
        strSQL &= ",tb1.J100415 as tb1_J100415"
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104010 as tb1_J104010"
        strSQL &= ",tb1.J104011 as tb1_J104011"
        strSQL &= ",tb1.J104012 as tb1_J104012"
        strSQL &= ",tb1.J104013 as tb1_J104013"
        strSQL &= ",tb1.J104014 as tb1_J104014"
        strSQL &= ",tb1.J104015 as tb1_J104015"
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104110 as tb1_J104110"
        strSQL &= ",tb1.J104111 as tb1_J104111"
        strSQL &= ",tb1.J104112 as tb1_J104112"
        strSQL &= ",tb1.J104113 as tb1_J104113"
        strSQL &= ",tb1.J104114 as tb1_J104114"
        strSQL &= ",tb1.J104115 as tb1_J104115"
        strSQL &= ",tb1.J104201 as tb1_J104201"
        strSQL &= ",tb1.J104202 as tb1_J104202"
        strSQL &= ",tb1.J104203 as tb1_J104203"
        strSQL &= ",tb1.J104204 as tb1_J104204"
        strSQL &= ",tb1.J104205 as tb1_J104205"
        strSQL &= ",tb1.J104206 as tb1_J104206"
        strSQL &= ",tb1.J104207 as tb1_J104207"
        strSQL &= ",tb1.J104208 as tb1_J104208"
        strSQL &= ",tb1.J104209 as tb1_J104209"
        strSQL &= ",tb1.J104210 as tb1_J104210"
        strSQL &= ",tb1.J104211 as tb1_J104211"
        strSQL &= ",tb1.J104212 as tb1_J104212"
        strSQL &= ",tb1.J104213 as tb1_J104213"
        strSQL &= ",tb1.J104214 as tb1_J104214"
        strSQL &= ",tb1.J104215 as tb1_J104215"
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104410 as tb1_J104410"
        strSQL &= ",tb1.J104411 as tb1_J104411"
        strSQL &= ",tb1.J104412 as tb1_J104412"
        strSQL &= ",tb1.J104413 as tb1_J104413"
        strSQL &= ",tb1.J104414 as tb1_J104414"
        strSQL &= ",tb1.J104415 as tb1_J104415"
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        strSQL &= ",tb1.J104510 as tb1_J104510"
        strSQL &= ",tb1.J104511 as tb1_J104511"
        strSQL &= ",tb1.J104512 as tb1_J104512"
        strSQL &= ",tb1.J104513 as tb1_J104513"
        strSQL &= ",tb1.J104514 as tb1_J104514"
        strSQL &= ",tb1.J104515 as tb1_J104515"
        strSQL &= ",tb1.J104701 as tb1_J104701"
        strSQL &= ",tb1.J104702 as tb1_J104702"
        strSQL &= ",tb1.J104703 as tb1_J104703"
        strSQL &= ",tb1.J104704 as tb1_J104704"
        strSQL &= ",tb1.J104705 as tb1_J104705"
        strSQL &= ",tb1.J104706 as tb1_J104706"
        strSQL &= ",tb1.J104707 as tb1_J104707"
        strSQL &= ",tb1.J104708 as tb1_J104708"
        strSQL &= ",tb1.J104709 as tb1_J104709"
        strSQL &= ",tb1.J104710 as tb1_J104710"
        strSQL &= ",tb1.J104711 as tb1_J104711"
        strSQL &= ",tb1.J104712 as tb1_J104712"
        strSQL &= ",tb1.J104713 as tb1_J104713"
        strSQL &= ",tb1.J104714 as tb1_J104714"
        strSQL &= ",tb1.J104715 as tb1_J104715"
        strSQL &= ",tb1.J104801 as tb1_J104801"
        strSQL &= ",tb1.J104802 as tb1_J104802"
        strSQL &= ",tb1.J104803 as tb1_J104803"
        strSQL &= ",tb1.J104804 as tb1_J104804"
        strSQL &= ",tb1.J104805 as tb1_J104805"
        strSQL &= ",tb1.J104806 as tb1_J104806"
        strSQL &= ",tb1.J104807 as tb1_J104807"
        strSQL &= ",tb1.J104808 as tb1_J104808"
        strSQL &= ",tb1.J104809 as tb1_J104809"
        strSQL &= ",tb1.J104810 as tb1_J104810"
        strSQL &= ",tb1.J104811 as tb1_J104811"
        strSQL &= ",tb1.J104812 as tb1_J104812"
        strSQL &= ",tb1.J104813 as tb1_J104813"
        strSQL &= ",tb1.J104814 as tb1_J104814"
        strSQL &= ",tb1.J104815 as tb1_J104815"

        ' The alias tb1 is needed because the correlated subquery below refers to tb1.TCD and
        ' tb1.HCD.
        strSQL &= " from JISY07001 as tb1"

        ' The year is embedded as a quoted string literal. TCD and HCD below are embedded unquoted
        ' through ToString, so those columns are compared as numbers rather than text.
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' Restricts every branch to the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, whichever gikbn1 mode is
        ' chosen.
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The gikbn1 value is written into the SQL as a literal, so the database itself evaluates
        ' which branch applies. For example, with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 123, the text
        ' becomes "(tb1.HCD = 123 and 0 = 0)". That branch is true only for HCD 123, while the
        ' next branch contains "0= 1" and is false for every row.
        strSQL &= "  and  (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        ' A correlated scalar subquery reads SEL from 保険者マスタ for the row's own TCD and HCD. It
        ' relies on there being at most one master row per pair. If no master row exists, the
        ' subquery yields NULL, the comparison with 1 is not true, and that row is left out even
        ' in mode 1. With gikbn1 = 1, the first branch has "1 = 0" and is false, so only this SEL
        ' test decides.
        strSQL &= " or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1))"
        ' Only rows in division 04 are cleared; rows with any other DIV value in the same year and
        ' prefecture are left as they are.
        strSQL &= "  and  tb1.DIV = 04 "
        Try
            ' The reader stays open for the whole loop. Each update below is issued through the
            ' same db object while rows are still being read.
            dataSet = db.ExecuteSql2(strSQL)
            ' With no matching rows, the loop is skipped and the method still sets ret to True.
            If dataSet.HasRows Then
                Dim strUpdate As String
                ' Rows are updated one at a time in reader order. If an update fails partway
                ' through, the rows already updated are not undone within this method.
                While (dataSet.Read())
                    ' Assigning here, rather than appending, rebuilds the statement from scratch
                    ' on each row. This keeps SET clauses from earlier rows from piling up.
                    strUpdate = "UPDATE JISY07001" & " SET "
                    ' Each pair of quotes here produces the SQL literal '', so these columns are
                    ' set to an empty string rather than NULL.
                    strUpdate &= " J100101" & " = '" & "'"
                    strUpdate &= ",J100102" & " = '" & "'"
                    strUpdate &= ",J100103" & " = '" & "'"
                    strUpdate &= ",J100104" & " = '" & "'"
                    strUpdate &= ",J100105" & " = '" & "'"
                    strUpdate &= ",J100106" & " = '" & "'"
                    strUpdate &= ",J100107" & " = '" & "'"
                    strUpdate &= ",J100108" & " = '" & "'"
                    strUpdate &= ",J100109" & " = '" & "'"
                    strUpdate &= ",J100110" & " = '" & "'"
                    strUpdate &= ",J100111" & " = '" & "'"
                    strUpdate &= ",J100112" & " = '" & "'"
                    strUpdate &= ",J100113" & " = '" & "'"
                    strUpdate &= ",J100114" & " = '" & "'"
                    strUpdate &= ",J100115" & " = '" & "'"
                    strUpdate &= ",J100201" & " = '" & "'"
                    strUpdate &= ",J100202" & " = '" & "'"
                    strUpdate &= ",J100203" & " = '" & "'"
                    strUpdate &= ",J100204" & " = '" & "'"
                    strUpdate &= ",J100205" & " = '" & "'"
                    strUpdate &= ",J100206" & " = '" & "'"
                    strUpdate &= ",J100207" & " = '" & "'"
                    strUpdate &= ",J100208" & " = '" & "'"
                    strUpdate &= ",J100209" & " = '" & "'"
                    strUpdate &= ",J100210" & " = '" & "'"
                    strUpdate &= ",J100211" & " = '" & "'"
                    strUpdate &= ",J100212" & " = '" & "'"
                    strUpdate &= ",J100213" & " = '" & "'"
                    strUpdate &= ",J100214" & " = '" & "'"
                    strUpdate &= ",J100215" & " = '" & "'"
                    strUpdate &= ",J100301" & " = '" & "'"
                    strUpdate &= ",J100302" & " = '" & "'"
                    strUpdate &= ",J100303" & " = '" & "'"
                    strUpdate &= ",J100304" & " = '" & "'"
                    strUpdate &= ",J100305" & " = '" & "'"
                    strUpdate &= ",J100306" & " = '" & "'"
                    strUpdate &= ",J100307" & " = '" & "'"
                    strUpdate &= ",J100308" & " = '" & "'"
                    strUpdate &= ",J100309" & " = '" & "'"
                    strUpdate &= ",J100310" & " = '" & "'"
                    strUpdate &= ",J100311" & " = '" & "'"
                    strUpdate &= ",J100312" & " = '" & "'"
                    strUpdate &= ",J100313" & " = '" & "'"
                    strUpdate &= ",J100314" & " = '" & "'"
                    strUpdate &= ",J100315" & " = '" & "'"
                    strUpdate &= ",J100401" & " = '" & "'"
                    strUpdate &= ",J100402" & " = '" & "'"
                    strUpdate &= ",J100403" & " = '" & "'"
                    strUpdate &= ",J100404" & " = '" & "'"
                    strUpdate &= ",J100405" & " = '" & "'"
                    strUpdate &= ",J100406" & " = '" & "'"
                    strUpdate &= ",J100407" & " = '" & "'"
                    strUpdate &= ",J100408" & " = '" & "'"
                    strUpdate &= ",J100409" & " = '" & "'"
                    strUpdate &= ",J100410" & " = '" & "'"
                    strUpdate &= ",J100411" & " = '" & "'"
                    strUpdate &= ",J100412" & " = '" & "'"
                    strUpdate &= ",J100413" & " = '" & "'"
                    strUpdate &= ",J100414" & " = '" & "'"
                    strUpdate &= ",J100415" & " = '" & "'"
                    ' The J10400x group ends the string-typed clearing. From J104101 onward, the
                    ' columns are set to numeric zero instead.
                    strUpdate &= ",J104001" & " = '" & "'"
                    strUpdate &= ",J104002" & " = '" & "'"
                    strUpdate &= ",J104003" & " = '" & "'"
                    strUpdate &= ",J104004" & " = '" & "'"
                    strUpdate &= ",J104005" & " = '" & "'"
                    strUpdate &= ",J104006" & " = '" & "'"
                    strUpdate &= ",J104007" & " = '" & "'"
                    strUpdate &= ",J104008" & " = '" & "'"
                    strUpdate &= ",J104009" & " = '" & "'"
                    strUpdate &= ",J104010" & " = '" & "'"
                    strUpdate &= ",J104011" & " = '" & "'"
                    strUpdate &= ",J104012" & " = '" & "'"
                    strUpdate &= ",J104013" & " = '" & "'"
                    strUpdate &= ",J104014" & " = '" & "'"
                    strUpdate &= ",J104015" & " = '" & "'"
                    ' The Integer 0 is concatenated as text, so the SQL reads "J104101 =  0".
                    ' These columns receive a numeric zero, not an empty string.
                    strUpdate &= ",J104101 =  " & 0
                    strUpdate &= ",J104102 =  " & 0
                    strUpdate &= ",J104103 =  " & 0
                    strUpdate &= ",J104104 =  " & 0
                    strUpdate &= ",J104105 =  " & 0
                    strUpdate &= ",J104106 =  " & 0
                    strUpdate &= ",J104107 =  " & 0
                    strUpdate &= ",J104108 =  " & 0
                    strUpdate &= ",J104109 =  " & 0
                    strUpdate &= ",J104110 =  " & 0
                    strUpdate &= ",J104111 =  " & 0
                    strUpdate &= ",J104112 =  " & 0
                    strUpdate &= ",J104113 =  " & 0
                    strUpdate &= ",J104114 =  " & 0
                    strUpdate &= ",J104115 =  " & 0
                    ' The J1044xx group is zeroed together with the J1041xx group above and the
                    ' J1045xx group below. The J1042xx group, which lies between them in the
                    ' select list, is skipped.
                    strUpdate &= ",J104401 =  " & 0
                    strUpdate &= ",J104402 =  " & 0
                    strUpdate &= ",J104403 =  " & 0
                    strUpdate &= ",J104404 =  " & 0
                    strUpdate &= ",J104405 =  " & 0
                    strUpdate &= ",J104406 =  " & 0
                    strUpdate &= ",J104407 =  " & 0
                    strUpdate &= ",J104408 =  " & 0
                    strUpdate &= ",J104409 =  " & 0
                    strUpdate &= ",J104410 =  " & 0
                    strUpdate &= ",J104411 =  " & 0
                    strUpdate &= ",J104412 =  " & 0
                    strUpdate &= ",J104413 =  " & 0
                    strUpdate &= ",J104414 =  " & 0
                    strUpdate &= ",J104415 =  " & 0
                    ' J1045xx is the last group cleared. The J1047xx and J1048xx columns keep
                    ' their values.
                    strUpdate &= ",J104501 =  " & 0
                    strUpdate &= ",J104502 =  " & 0
                    strUpdate &= ",J104503 =  " & 0
                    strUpdate &= ",J104504 =  " & 0
                    strUpdate &= ",J104505 =  " & 0
                    strUpdate &= ",J104506 =  " & 0
                    strUpdate &= ",J104507 =  " & 0
                    strUpdate &= ",J104508 =  " & 0
                    strUpdate &= ",J104509 =  " & 0
                    strUpdate &= ",J104510 =  " & 0
                    strUpdate &= ",J104511 =  " & 0
                    strUpdate &= ",J104512 =  " & 0
                    strUpdate &= ",J104513 =  " & 0
                    strUpdate &= ",J104514 =  " & 0
                    strUpdate &= ",J104515 =  " & 0
                    ' The row is identified only by PKSEQ, read from the current reader row and
                    ' embedded unquoted. The other filter conditions are not repeated in the
                    ' UPDATE, so PKSEQ alone decides which row changes.
                    strUpdate += " where PKSEQ = " & dataSet("tb1_PKSEQ") & ";"
                    ' One statement is executed per matching row. For example, 50 matching rows
                    ' produce 50 separate UPDATE calls.
                    db.ExecuteSql(strUpdate)
                End While
            End If
            ' This is reached only after every row has been processed, or immediately when none
            ' matched.
            ret = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Callers can therefore trace a failure here, whether it came from
            ' the select, an update or the read loop.
            Throw New Exception("J06001Z更12 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. The Nothing check covers the
            ' case where ExecuteSql2 threw before a reader existed.
            If dataSet IsNot Nothing Then
                dataSet.Dispose()
            End If
        End Try
        ' After normal completion this value is always True, because every failure leaves the
        ' method through the Throw above.
        Return ret
    End Function
End Class
