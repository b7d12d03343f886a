' Copies insurer figures from JISY08F121Z into the work table JISY07WK, and from JISY07WK into
' numbered column groups of JISY07001, for the year in gﾈﾝﾄﾞ and the prefecture code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Both methods use the same insurer filter. With gikbn1 = 0 only the insurer in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with 1 each insurer whose 保険者マスタ.SEL is 1 is taken. J06001Z更11 writes the
' JISY07WK rows and J06001更13 reads that table in its join. Each method opens one reader on a
' SELECT and, while reading, passes one INSERT or UPDATE per row to db.ExecuteSql, then returns
' True or rethrows with its own name prefixed.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 13-15 11-19データ抽出処理
    ''' </summary>
    ''' <returns></returns>
    Public Function J06001更13(ByVal gikbn1 As Integer) As Boolean
        ' Writes each JISY07WK row with DIV up to 15 into the JISY07001 row with DIV 00 of the
        ' same NENDO, TCD and HCD. The values go into the column group whose last two digits equal
        ' the work row's DIV.
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strSQL As String = "select "
        ' PKSEQ identifies the JISY07001 row that each UPDATE below targets.
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each column family here carries suffixes 01 to 15, which matches the tb2.DIV <= 15
        ' limit, so every selected work row maps to existing columns.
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
        strSQL = strSQL & ",tb1.J104201 as tb1_J104201"
        strSQL = strSQL & ",tb1.J104202 as tb1_J104202"
        strSQL = strSQL & ",tb1.J104203 as tb1_J104203"
        strSQL = strSQL & ",tb1.J104204 as tb1_J104204"
        strSQL = strSQL & ",tb1.J104205 as tb1_J104205"
        strSQL = strSQL & ",tb1.J104206 as tb1_J104206"
        strSQL = strSQL & ",tb1.J104207 as tb1_J104207"
        strSQL = strSQL & ",tb1.J104208 as tb1_J104208"
        strSQL = strSQL & ",tb1.J104209 as tb1_J104209"
        strSQL = strSQL & ",tb1.J104210 as tb1_J104210"
        strSQL = strSQL & ",tb1.J104211 as tb1_J104211"
        strSQL = strSQL & ",tb1.J104212 as tb1_J104212"
        strSQL = strSQL & ",tb1.J104213 as tb1_J104213"
        strSQL = strSQL & ",tb1.J104214 as tb1_J104214"
        strSQL = strSQL & ",tb1.J104215 as tb1_J104215"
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
        strSQL = strSQL & ",tb1.J104701 as tb1_J104701"
        strSQL = strSQL & ",tb1.J104702 as tb1_J104702"
        strSQL = strSQL & ",tb1.J104703 as tb1_J104703"
        strSQL = strSQL & ",tb1.J104704 as tb1_J104704"
        strSQL = strSQL & ",tb1.J104705 as tb1_J104705"
        strSQL = strSQL & ",tb1.J104706 as tb1_J104706"
        strSQL = strSQL & ",tb1.J104707 as tb1_J104707"
        strSQL = strSQL & ",tb1.J104708 as tb1_J104708"
        strSQL = strSQL & ",tb1.J104709 as tb1_J104709"
        strSQL = strSQL & ",tb1.J104710 as tb1_J104710"
        strSQL = strSQL & ",tb1.J104711 as tb1_J104711"
        strSQL = strSQL & ",tb1.J104712 as tb1_J104712"
        strSQL = strSQL & ",tb1.J104713 as tb1_J104713"
        strSQL = strSQL & ",tb1.J104714 as tb1_J104714"
        strSQL = strSQL & ",tb1.J104715 as tb1_J104715"
        strSQL = strSQL & ",tb1.J104801 as tb1_J104801"
        strSQL = strSQL & ",tb1.J104802 as tb1_J104802"
        strSQL = strSQL & ",tb1.J104803 as tb1_J104803"
        strSQL = strSQL & ",tb1.J104804 as tb1_J104804"
        strSQL = strSQL & ",tb1.J104805 as tb1_J104805"
        strSQL = strSQL & ",tb1.J104806 as tb1_J104806"
        strSQL = strSQL & ",tb1.J104807 as tb1_J104807"
        strSQL = strSQL & ",tb1.J104808 as tb1_J104808"
        strSQL = strSQL & ",tb1.J104809 as tb1_J104809"
        strSQL = strSQL & ",tb1.J104810 as tb1_J104810"
        strSQL = strSQL & ",tb1.J104811 as tb1_J104811"
        strSQL = strSQL & ",tb1.J104812 as tb1_J104812"
        strSQL = strSQL & ",tb1.J104813 as tb1_J104813"
        strSQL = strSQL & ",tb1.J104814 as tb1_J104814"
        strSQL = strSQL & ",tb1.J104815 as tb1_J104815"
        ' tb2_DIV chooses the target suffix, and the J00xx work values are the data copied into
        ' that suffix.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & " from JISY07001 as tb1"
        ' One JISY07001 row can pair with several work rows, one per DIV. The reader then yields
        ' one row per work row, and the same PKSEQ can come back many times.
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gﾈﾝﾄﾞ is embedded as a quoted string, while the prefecture and insurer codes are
        ' embedded as bare numbers.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is embedded as a literal number. With 0 the first branch keeps only insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and with 1 the second branch keeps insurers flagged SEL = 1. Any other
        ' value, for example 2, makes both branches false, so no row is read and the method still
        ' returns True.
        strSQL = strSQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD"
        ' Only the DIV 00 row of JISY07001 is updated, and work rows above 15 are left out because
        ' no column suffix exists for them.
        strSQL = strSQL & "  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 00  and  tb2.DIV <= 15"

        Dim strKousinSQL As String
        Try

            dr = db.ExecuteSql2(strSQL)
            ' With no matching rows nothing is written.
            If dr.HasRows Then
                Dim DIV_koshin As Integer
                While dr.Read

                    ' The 'd2' format pads to two digits, so DIV 7 yields suffix 07 and "J1001"
                    ' plus "07" names column J100107.
                    DIV_koshin = CInt(dr("tb2_DIV"))

                    strKousinSQL = "UPDATE JISY07001 SET "
                    ' Text values are wrapped in single quotes with embedded quotes doubled, so a
                    ' value O'Neil is written as 'O''Neil'.
                    strKousinSQL = strKousinSQL + " J1001" & DIV_koshin.ToString("d2") + "='" + dr("tb2_J0001").ToString().Replace("'", "''") + "'"
                    strKousinSQL = strKousinSQL + ",J1002" & DIV_koshin.ToString("d2") + "='" + dr("tb2_J0002").ToString().Replace("'", "''") + "'"
                    strKousinSQL = strKousinSQL + ",J1003" & DIV_koshin.ToString("d2") + "='" + dr("tb2_J0003").ToString().Replace("'", "''") + "'"
                    strKousinSQL = strKousinSQL + ",J1004" & DIV_koshin.ToString("d2") + "='" + dr("tb2_J0004").ToString().Replace("'", "''") + "'"
                    strKousinSQL = strKousinSQL + ",J1040" & DIV_koshin.ToString("d2") + "='" + dr("tb2_J0040").ToString().Replace("'", "''") + "'"
                    ' J0041 and J0044 are appended without quotes, so they are written as numeric
                    ' literals.
                    strKousinSQL = strKousinSQL + ",J1041" & DIV_koshin.ToString("d2") & "=" & dr("tb2_J0041")
                    strKousinSQL = strKousinSQL + ",J1044" & DIV_koshin.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J1045xx receives J0041 times J0044, passed through cm.Round with arguments 0
                    ' and 1. The result is formatted with "###########0", which prints whole
                    ' digits with no group separators and prints 0 for zero. For example, J0041 =
                    ' 3 and J0044 = 1500 give a product of 4500.
                    strKousinSQL = strKousinSQL + ",J1045" & DIV_koshin.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(dr("tb2_J0041") * dr("tb2_J0044"), 0, 1))
                    ' Every statement targets one row by PKSEQ. If two work rows for one key share
                    ' a DIV, they write the same columns and the later one read wins. The SELECT
                    ' has no ORDER BY, so that order is not fixed.
                    strKousinSQL = strKousinSQL + " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' The UPDATE is issued while the reader is still open, one statement per work
                    ' row read.
                    db.ExecuteSql(strKousinSQL)
                End While
            End If
            ' ret becomes True only after every row is processed. Any failure leaves through the
            ' Catch, so the method returns True or throws and never returns False.
            ret = True

        Catch ex As Exception
            ' The method name prefixes the message, and the original exception is kept as
            ' InnerException. Statements already issued before the failure are not undone here.
            Throw New Exception("J06001更13 " + ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop ends normally or by exception. dr stays
            ' Nothing if the query call itself failed, hence the check.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function


    ''11-19抽出
    Public Function J06001Z更11(ByVal gikbn1 As Integer) As Boolean
        ' Builds JISY07WK rows from JISY08F121Z rows with DIV 01 to 30. Each row is stored under
        ' DIV + 30, with its amount combined with the DIV + 30 source row of the same NENDO, TCD
        ' and HCD.
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim strSQL As String = "select "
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
        ' J0010 becomes J0040. J0011 and J0014 feed J0041, and J0017 feeds J0044 in the INSERT
        ' below.
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & " from JISY08F121Z as tb1"
        ' The year, prefecture and gikbn1 insurer filter are the same as in J06001更13, so with
        ' gikbn1 other than 0 or 1 nothing is inserted.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL = strSQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))"
        ' Rows need a non-empty J0010, an HCD from 1 to 299 and a DIV from 1 to 30. Source rows at
        ' DIV 31 to 60 are reached only as companions through the subquery and Refer2.
        strSQL = strSQL & "  and  tb1.J0010<>''  and  tb1.HCD between 001 and 299  and  tb1.DIV between 01 and 30"
        ' A row qualifies when its own J0011 is nonzero or its companion row at DIV + 30 has a
        ' nonzero J0011. If the companion is missing, the subquery yields NULL and the comparison
        ' is not true, so the row's own J0011 must then be nonzero.
        strSQL = strSQL & "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F121Z where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "

        Dim strInsertSQL As String
        Try

            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                While dr.Read

                    ' One INSERT is built per source row, listing the columns explicitly so the
                    ' values below must stay in the same order.
                    strInsertSQL = "insert into JISY07WK("
                    strInsertSQL = strInsertSQL & "  NENDO"
                    strInsertSQL = strInsertSQL & " ,TUKI"
                    strInsertSQL = strInsertSQL & " ,TCD"
                    strInsertSQL = strInsertSQL & " ,HCD"
                    strInsertSQL = strInsertSQL & " ,DIV"
                    strInsertSQL = strInsertSQL & " ,CHKKEY"
                    strInsertSQL = strInsertSQL & " ,J0001"
                    strInsertSQL = strInsertSQL & " ,J0002"
                    strInsertSQL = strInsertSQL & " ,J0003"
                    strInsertSQL = strInsertSQL & " ,J0004"
                    strInsertSQL = strInsertSQL & " ,J0040"
                    strInsertSQL = strInsertSQL & " ,J0041"
                    strInsertSQL = strInsertSQL & " ,J0042"
                    strInsertSQL = strInsertSQL & " ,J0044"
                    strInsertSQL = strInsertSQL & " ,J0045"
                    strInsertSQL = strInsertSQL & ")"
                    strInsertSQL = strInsertSQL & " values("
                    ' NENDO is quoted with embedded quotes doubled, the same escaping used for the
                    ' other text columns.
                    strInsertSQL = strInsertSQL & " '" + dr("tb1_NENDO").ToString().Replace("'", "''") + "'"
                    ' TUKI is written as SQL null when the source is null, and otherwise as a
                    ' quoted string.
                    strInsertSQL = strInsertSQL & "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI").ToString().Replace("'", "''") & "'")
                    ' TCD and HCD are copied as bare numbers.
                    strInsertSQL = strInsertSQL & "," & dr("tb1_TCD").ToString()
                    strInsertSQL = strInsertSQL & "," & dr("tb1_HCD").ToString()
                    ' The stored DIV is shifted by 30, so source DIV 5 becomes 35. Because source
                    ' DIV runs 1 to 30, stored DIV runs 31 to 60.
                    strInsertSQL = strInsertSQL & "," & (dr("tb1_DIV") + 30).ToString()
                    ' CHKKEY keeps the first 15 characters of the source key and appends the
                    ' shifted DIV, which always has two digits. For example, DIV 5 gives the
                    ' 15-character prefix followed by 35. A source key shorter than 15 characters
                    ' makes Substring throw, and the whole call ends with the wrapped exception.
                    strInsertSQL = strInsertSQL & ",'" & dr("tb1_CHKKEY").ToString().Substring(0, 15) & (dr("tb1_DIV") + 30).ToString() & "'"
                    ' J0001 to J0004 are copied as quoted text with quotes doubled.
                    strInsertSQL = strInsertSQL & ",'" + dr("tb1_J0001").ToString().Replace("'", "''") + "'"
                    strInsertSQL = strInsertSQL & ",'" + dr("tb1_J0002").ToString().Replace("'", "''") + "'"
                    strInsertSQL = strInsertSQL & ",'" + dr("tb1_J0003").ToString().Replace("'", "''") + "'"
                    strInsertSQL = strInsertSQL & ",'" + dr("tb1_J0004").ToString().Replace("'", "''") + "'"
                    strInsertSQL = strInsertSQL & ",'" + dr("tb1_J0010").ToString().Replace("'", "''") + "'"
                    ' J0041 is the row's J0011 minus J0014, plus the J0011-J0014 value Refer2
                    ' gives for the companion row at the same NENDO, TCD and HCD with DIV + 30.
                    ' For example, 1000 - 200 on the row and 300 - 100 on the companion give 1000.
                    strInsertSQL = strInsertSQL & "," & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F121Z", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO").ToString().Replace("'", "''") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & (dr("tb1_DIV") + 30), "")).ToString()
                    ' J0042 and J0045 start at 0, and J0044 takes the source J0017 unchanged
                    ' between them.
                    strInsertSQL = strInsertSQL & "," & "0"
                    strInsertSQL = strInsertSQL & "," & dr("tb1_J0017").ToString()
                    strInsertSQL = strInsertSQL & "," & "0"
                    strInsertSQL = strInsertSQL & ");"

                    ' Rows are only inserted, never updated, so each call adds one JISY07WK row
                    ' per source row read.
                    db.ExecuteSql(strInsertSQL)
                End While
            End If
            ' Reached only after every source row has been inserted. An empty result still ends
            ' here with True.
            ret = True

        Catch ex As Exception
            ' The method name prefixes the message and the original exception is kept as
            ' InnerException. Rows inserted before the failure stay as issued.
            Throw New Exception("J06001Z更11 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both the normal and the exception path, and is skipped
            ' when the query call failed before assigning dr.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function

End Class
