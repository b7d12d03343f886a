' Two batch steps share one selection rule: the year in gﾈﾝﾄﾞ, the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and an
' insurer choice driven by gikbn1. J06001更11 empties JISY07WK and refills it with one row per
' qualifying JISY08F121 record. J06001更12 blanks and zeroes fixed column groups on the DIV 0 rows
' of JISY07001. Both build SQL by string concatenation, stream the selected rows through an
' OdbcDataReader from db.ExecuteSql2, and issue one statement per row through db.ExecuteSql. Each
' returns True when it finishes, or rethrows the failure wrapped with its own name, and disposes
' the reader in either case.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin


    '---------------------------------------------------------------------------
    'プログラムＩＤ  ：J06001更11
    'プログラム名称  ：レセプト個別情報更新（年度内）※E2Ｗより移植
    '---------------------------------------------------------------------------
    Public Function J06001更11(ByVal gikbn1 As Integer) As Boolean

        'DB接続
        Dim odrRec As System.Data.Odbc.OdbcDataReader = Nothing
        ' The result starts as False, but the normal exit sets True and every failure leaves by
        ' exception, so a caller sees either True or an exception.
        J06001更11 = False

        ' strSel holds the extraction query, and strIns is rebuilt from scratch for each row read.
        Dim strSel As String
        Dim strIns As String

        'JISY07WK削除
        db.ExecuteSql("Delete From JISY07WK")


        ' JISY07WK is emptied just above, before the Try, so each call rebuilds the work table
        ' from nothing. If that delete fails, the error reaches the caller unwrapped, without the
        ' method name prefix.
        strSel = "select "
        strSel = strSel & " tb1.NENDO as tb1_NENDO"
        strSel = strSel & ",tb1.TUKI as tb1_TUKI"
        strSel = strSel & ",tb1.TCD as tb1_TCD"
        strSel = strSel & ",tb1.HCD as tb1_HCD"
        strSel = strSel & ",tb1.DIV as tb1_DIV"
        strSel = strSel & ",tb1.CHKKEY as tb1_CHKKEY"
        strSel = strSel & ",tb1.J0001 as tb1_J0001"
        strSel = strSel & ",tb1.J0002 as tb1_J0002"
        strSel = strSel & ",tb1.J0003 as tb1_J0003"
        strSel = strSel & ",tb1.J0004 as tb1_J0004"
        strSel = strSel & ",tb1.J0010 as tb1_J0010"
        strSel = strSel & ",tb1.J0011 as tb1_J0011"
        strSel = strSel & ",tb1.J0014 as tb1_J0014"
        strSel = strSel & ",tb1.J0017 as tb1_J0017"
        strSel = strSel & " from JISY08F121 as tb1"
        ' The year is compared as quoted text, while the code and insurer numbers go into the SQL
        ' as bare numbers; all three globals are read at call time, so they must be set before the
        ' call.
        strSel = strSel & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSel = strSel & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 picks one of two branches. With 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken;
        ' with 1, every insurer whose 保険者マスタ row for the same TCD and HCD has SEL = 1 is taken.
        ' Any other value makes both branches false, so nothing is selected and the work table
        ' stays empty. For example, gikbn1 = 1 produces the text 1= 1 in the second branch and 1 =
        ' 0 in the first.
        strSel = strSel & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        strSel = strSel & "  and   " & gikbn1.ToString() & " = 0)"
        ' The SEL lookup is a scalar subquery, so it relies on one 保険者マスタ row per TCD and HCD
        ' pair; an insurer with no master row gets null here and is not taken under gikbn1 = 1.
        strSel = strSel & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) "
        strSel = strSel & " = 1 "
        strSel = strSel & " and   " & gikbn1.ToString() & "= 1))"

        ' Rows with an empty J0010 are dropped, because J0010 is the value later copied into
        ' J0040.
        strSel = strSel & "  and  tb1.J0010<>''"
        ' The literals 001 and 299 are numbers, so this is the inclusive range 1 to 299; DIV
        ' likewise runs from 1 to 30 inclusive.
        strSel = strSel & "  and  tb1.HCD between 001 and 299"
        strSel = strSel & "  and  tb1.DIV between 01 and 30"
        ' Each base row with DIV d can have a partner row with DIV d + 30 for the same year, code
        ' and insurer. The base row qualifies if either its own J0011 or the partner's J0011 is
        ' nonzero. If the partner is missing, the subquery yields null and that comparison is not
        ' true, so only the base row's own J0011 can admit it. For example, DIV 5 with J0011 0
        ' still qualifies when DIV 35 has J0011 500.
        strSel = strSel & "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F121 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "
        Try

            'レセプト抽出
            odrRec = db.ExecuteSql2(strSel)

            ' HasRows guards the loop, so an empty extraction goes straight to returning True with
            ' JISY07WK left empty.
            If odrRec.HasRows Then

                ' Each row read becomes exactly one insert into JISY07WK. The key columns NENDO,
                ' TUKI, TCD, HCD, DIV and CHKKEY carry over unchanged, followed by J0001 to J0004.
                Do While odrRec.Read()
                    strIns = "insert into JISY07WK("
                    strIns = strIns & "  NENDO"
                    strIns = strIns & " ,TUKI"
                    strIns = strIns & " ,TCD"
                    strIns = strIns & " ,HCD"
                    strIns = strIns & " ,DIV"
                    strIns = strIns & " ,CHKKEY"
                    strIns = strIns & " ,J0001"
                    strIns = strIns & " ,J0002"
                    strIns = strIns & " ,J0003"
                    strIns = strIns & " ,J0004"
                    strIns = strIns & " ,J0040"
                    strIns = strIns & " ,J0041"
                    strIns = strIns & " ,J0042"
                    strIns = strIns & " ,J0044"
                    strIns = strIns & " ,J0045"
                    strIns = strIns & ")"
                    strIns = strIns & " values("
                    ' NENDO is written as quoted text, matching how it was compared in the WHERE
                    ' clause.
                    strIns = strIns + (" '" + odrRec!tb1_NENDO + "'")
                    ' A null TUKI is written as the SQL keyword null, and any other value is
                    ' quoted; the other text columns below are always quoted.
                    strIns = strIns + ("," + IIf(
                    IsDBNull(odrRec!tb1_TUKI), "null", "'" & odrRec!tb1_TUKI & "'"))
                    ' TCD, HCD and DIV are written unquoted as numbers, matching how they are
                    ' compared in the extraction query.
                    strIns = strIns & "," & odrRec!tb1_TCD.ToString()
                    strIns = strIns & "," & odrRec!tb1_HCD.ToString()
                    strIns = strIns & "," & odrRec!tb1_DIV.ToString()
                    strIns = strIns + (",'" + odrRec!tb1_CHKKEY + "'")
                    strIns = strIns + (",'" + odrRec!tb1_J0001 + "'")
                    strIns = strIns + (",'" + odrRec!tb1_J0002 + "'")
                    strIns = strIns + (",'" + odrRec!tb1_J0003 + "'")
                    strIns = strIns + (",'" + odrRec!tb1_J0004 + "'")
                    ' J0010 of the source row lands in J0040 of the work table, so it is never
                    ' empty there given the filter above.
                    strIns = strIns + (",'" + odrRec!tb1_J0010 + "'")
                    ' J0041 is the base row's J0011 minus J0014, plus the same difference read by
                    ' Refer2 from the partner row with DIV + 30. For example, DIV 5 with J0011
                    ' 1000 and J0014 200, and partner DIV 35 with J0011 500 and J0014 200, gives
                    ' 800 + 300 = 1100. With Option Strict Off, this arithmetic is late bound on
                    ' the reader values and the Refer2 result.
                    strIns = strIns & "," & (odrRec("tb1_J0011") - odrRec("tb1_J0014") + Refer2("JISY08F121", "J0011-J0014", "NENDO = '" & odrRec!tb1_NENDO & "' And TCD = " & odrRec!tb1_TCD & " And HCD = " & odrRec!tb1_HCD & " And DIV = " & (odrRec!tb1_DIV + 30), "")).ToString()
                    ' J0042 starts at 0 for every inserted row.
                    strIns = strIns & ",0"
                    ' J0044 copies J0017 unchanged, and J0045 after it starts at 0.
                    strIns = strIns & "," & odrRec!tb1_J0017.ToString()
                    strIns = strIns & ",0"
                    strIns = strIns & ");"

                    'JISY07WK作成
                    db.ExecuteSql(strIns)

                Loop

            End If

            ' Reached only after every selected row has been inserted.
            J06001更11 = True

            ' Exit Function still runs the Finally block, so the reader is disposed on success as
            ' well.
            Exit Function

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. Inserts already executed before the failure are not undone
            ' here.
            Throw New Exception("J06001更11 " & ex.Message, ex)
        Finally
            ' odrRec stays Nothing if ExecuteSql2 threw, hence the check before disposing.
            If odrRec IsNot Nothing Then
                odrRec.Dispose()
            End If
        End Try

    End Function
    '---------------------------------------------------------------------------
    'プログラムＩＤ  ：J06001更12
    'プログラム名称  ：レセプトデータクリア（年度内①）
    '---------------------------------------------------------------------------
    Public Function J06001更12(ByVal gikbn1 As Integer) As Boolean

        'DB接続
        Dim odrRec As System.Data.Odbc.OdbcDataReader = Nothing
        ' As in J06001更11, the function returns True or throws; it never returns False.
        J06001更12 = False

        ' strSel holds the extraction query, and strUpd is rebuilt from scratch for each row read.
        Dim strSel As String
        Dim strUpd As String

        ' Each selected row's PKSEQ addresses its own UPDATE further down, so PKSEQ must identify
        ' a single JISY07001 row.
        strSel = "select "
        strSel = strSel & " tb1.PKSEQ as tb1_PKSEQ"
        strSel = strSel & ",tb1.NENDO as tb1_NENDO"
        strSel = strSel & ",tb1.TUKI as tb1_TUKI"
        strSel = strSel & ",tb1.TCD as tb1_TCD"
        strSel = strSel & ",tb1.HCD as tb1_HCD"
        strSel = strSel & ",tb1.DIV as tb1_DIV"
        strSel = strSel & ",tb1.CHKKEY as tb1_CHKKEY"
        strSel = strSel & ",tb1.J100101 as tb1_J100101"
        strSel = strSel & ",tb1.J100102 as tb1_J100102"
        strSel = strSel & ",tb1.J100103 as tb1_J100103"
        strSel = strSel & ",tb1.J100104 as tb1_J100104"
        strSel = strSel & ",tb1.J100105 as tb1_J100105"
        strSel = strSel & ",tb1.J100106 as tb1_J100106"
        strSel = strSel & ",tb1.J100107 as tb1_J100107"
        strSel = strSel & ",tb1.J100108 as tb1_J100108"
        strSel = strSel & ",tb1.J100109 as tb1_J100109"
        strSel = strSel & ",tb1.J100110 as tb1_J100110"
        strSel = strSel & ",tb1.J100111 as tb1_J100111"
        strSel = strSel & ",tb1.J100112 as tb1_J100112"
        strSel = strSel & ",tb1.J100113 as tb1_J100113"
        strSel = strSel & ",tb1.J100114 as tb1_J100114"
        strSel = strSel & ",tb1.J100115 as tb1_J100115"
        strSel = strSel & ",tb1.J100201 as tb1_J100201"
        strSel = strSel & ",tb1.J100202 as tb1_J100202"
        strSel = strSel & ",tb1.J100203 as tb1_J100203"
        strSel = strSel & ",tb1.J100204 as tb1_J100204"
        strSel = strSel & ",tb1.J100205 as tb1_J100205"
        strSel = strSel & ",tb1.J100206 as tb1_J100206"
        strSel = strSel & ",tb1.J100207 as tb1_J100207"
        strSel = strSel & ",tb1.J100208 as tb1_J100208"
        strSel = strSel & ",tb1.J100209 as tb1_J100209"
        strSel = strSel & ",tb1.J100210 as tb1_J100210"
        strSel = strSel & ",tb1.J100211 as tb1_J100211"
        strSel = strSel & ",tb1.J100212 as tb1_J100212"
        strSel = strSel & ",tb1.J100213 as tb1_J100213"
        strSel = strSel & ",tb1.J100214 as tb1_J100214"
        strSel = strSel & ",tb1.J100215 as tb1_J100215"
        strSel = strSel & ",tb1.J100301 as tb1_J100301"
        strSel = strSel & ",tb1.J100302 as tb1_J100302"
        strSel = strSel & ",tb1.J100303 as tb1_J100303"
        strSel = strSel & ",tb1.J100304 as tb1_J100304"
        strSel = strSel & ",tb1.J100305 as tb1_J100305"
        strSel = strSel & ",tb1.J100306 as tb1_J100306"
        strSel = strSel & ",tb1.J100307 as tb1_J100307"
        strSel = strSel & ",tb1.J100308 as tb1_J100308"
        strSel = strSel & ",tb1.J100309 as tb1_J100309"
        strSel = strSel & ",tb1.J100310 as tb1_J100310"
        strSel = strSel & ",tb1.J100311 as tb1_J100311"
        strSel = strSel & ",tb1.J100312 as tb1_J100312"
        strSel = strSel & ",tb1.J100313 as tb1_J100313"
        strSel = strSel & ",tb1.J100314 as tb1_J100314"
        strSel = strSel & ",tb1.J100315 as tb1_J100315"
        strSel = strSel & ",tb1.J100401 as tb1_J100401"
        strSel = strSel & ",tb1.J100402 as tb1_J100402"
        strSel = strSel & ",tb1.J100403 as tb1_J100403"
        strSel = strSel & ",tb1.J100404 as tb1_J100404"
        strSel = strSel & ",tb1.J100405 as tb1_J100405"
        strSel = strSel & ",tb1.J100406 as tb1_J100406"
        strSel = strSel & ",tb1.J100407 as tb1_J100407"
        strSel = strSel & ",tb1.J100408 as tb1_J100408"
        strSel = strSel & ",tb1.J100409 as tb1_J100409"
        strSel = strSel & ",tb1.J100410 as tb1_J100410"
        strSel = strSel & ",tb1.J100411 as tb1_J100411"
        strSel = strSel & ",tb1.J100412 as tb1_J100412"
        strSel = strSel & ",tb1.J100413 as tb1_J100413"
        strSel = strSel & ",tb1.J100414 as tb1_J100414"
        strSel = strSel & ",tb1.J100415 as tb1_J100415"
        strSel = strSel & ",tb1.J104001 as tb1_J104001"
        strSel = strSel & ",tb1.J104002 as tb1_J104002"
        strSel = strSel & ",tb1.J104003 as tb1_J104003"
        strSel = strSel & ",tb1.J104004 as tb1_J104004"
        strSel = strSel & ",tb1.J104005 as tb1_J104005"
        strSel = strSel & ",tb1.J104006 as tb1_J104006"
        strSel = strSel & ",tb1.J104007 as tb1_J104007"
        strSel = strSel & ",tb1.J104008 as tb1_J104008"
        strSel = strSel & ",tb1.J104009 as tb1_J104009"
        strSel = strSel & ",tb1.J104010 as tb1_J104010"
        strSel = strSel & ",tb1.J104011 as tb1_J104011"
        strSel = strSel & ",tb1.J104012 as tb1_J104012"
        strSel = strSel & ",tb1.J104013 as tb1_J104013"
        strSel = strSel & ",tb1.J104014 as tb1_J104014"
        strSel = strSel & ",tb1.J104015 as tb1_J104015"
        strSel = strSel & ",tb1.J104101 as tb1_J104101"
        strSel = strSel & ",tb1.J104102 as tb1_J104102"
        strSel = strSel & ",tb1.J104103 as tb1_J104103"
        strSel = strSel & ",tb1.J104104 as tb1_J104104"
        strSel = strSel & ",tb1.J104105 as tb1_J104105"
        strSel = strSel & ",tb1.J104106 as tb1_J104106"
        strSel = strSel & ",tb1.J104107 as tb1_J104107"
        strSel = strSel & ",tb1.J104108 as tb1_J104108"
        strSel = strSel & ",tb1.J104109 as tb1_J104109"
        strSel = strSel & ",tb1.J104110 as tb1_J104110"
        strSel = strSel & ",tb1.J104111 as tb1_J104111"
        strSel = strSel & ",tb1.J104112 as tb1_J104112"
        strSel = strSel & ",tb1.J104113 as tb1_J104113"
        strSel = strSel & ",tb1.J104114 as tb1_J104114"
        strSel = strSel & ",tb1.J104115 as tb1_J104115"
        strSel = strSel & ",tb1.J104201 as tb1_J104201"
        strSel = strSel & ",tb1.J104202 as tb1_J104202"
        strSel = strSel & ",tb1.J104203 as tb1_J104203"
        strSel = strSel & ",tb1.J104204 as tb1_J104204"
        strSel = strSel & ",tb1.J104205 as tb1_J104205"
        strSel = strSel & ",tb1.J104206 as tb1_J104206"
        strSel = strSel & ",tb1.J104207 as tb1_J104207"
        strSel = strSel & ",tb1.J104208 as tb1_J104208"
        strSel = strSel & ",tb1.J104209 as tb1_J104209"
        strSel = strSel & ",tb1.J104210 as tb1_J104210"
        strSel = strSel & ",tb1.J104211 as tb1_J104211"
        strSel = strSel & ",tb1.J104212 as tb1_J104212"
        strSel = strSel & ",tb1.J104213 as tb1_J104213"
        strSel = strSel & ",tb1.J104214 as tb1_J104214"
        strSel = strSel & ",tb1.J104215 as tb1_J104215"
        strSel = strSel & ",tb1.J104401 as tb1_J104401"
        strSel = strSel & ",tb1.J104402 as tb1_J104402"
        strSel = strSel & ",tb1.J104403 as tb1_J104403"
        strSel = strSel & ",tb1.J104404 as tb1_J104404"
        strSel = strSel & ",tb1.J104405 as tb1_J104405"
        strSel = strSel & ",tb1.J104406 as tb1_J104406"
        strSel = strSel & ",tb1.J104407 as tb1_J104407"
        strSel = strSel & ",tb1.J104408 as tb1_J104408"
        strSel = strSel & ",tb1.J104409 as tb1_J104409"
        strSel = strSel & ",tb1.J104410 as tb1_J104410"
        strSel = strSel & ",tb1.J104411 as tb1_J104411"
        strSel = strSel & ",tb1.J104412 as tb1_J104412"
        strSel = strSel & ",tb1.J104413 as tb1_J104413"
        strSel = strSel & ",tb1.J104414 as tb1_J104414"
        strSel = strSel & ",tb1.J104415 as tb1_J104415"
        strSel = strSel & ",tb1.J104501 as tb1_J104501"
        strSel = strSel & ",tb1.J104502 as tb1_J104502"
        strSel = strSel & ",tb1.J104503 as tb1_J104503"
        strSel = strSel & ",tb1.J104504 as tb1_J104504"
        strSel = strSel & ",tb1.J104505 as tb1_J104505"
        strSel = strSel & ",tb1.J104506 as tb1_J104506"
        strSel = strSel & ",tb1.J104507 as tb1_J104507"
        strSel = strSel & ",tb1.J104508 as tb1_J104508"
        strSel = strSel & ",tb1.J104509 as tb1_J104509"
        strSel = strSel & ",tb1.J104510 as tb1_J104510"
        strSel = strSel & ",tb1.J104511 as tb1_J104511"
        strSel = strSel & ",tb1.J104512 as tb1_J104512"
        strSel = strSel & ",tb1.J104513 as tb1_J104513"
        strSel = strSel & ",tb1.J104514 as tb1_J104514"
        strSel = strSel & ",tb1.J104515 as tb1_J104515"
        strSel = strSel & ",tb1.J104701 as tb1_J104701"
        strSel = strSel & ",tb1.J104702 as tb1_J104702"
        strSel = strSel & ",tb1.J104703 as tb1_J104703"
        strSel = strSel & ",tb1.J104704 as tb1_J104704"
        strSel = strSel & ",tb1.J104705 as tb1_J104705"
        strSel = strSel & ",tb1.J104706 as tb1_J104706"
        strSel = strSel & ",tb1.J104707 as tb1_J104707"
        strSel = strSel & ",tb1.J104708 as tb1_J104708"
        strSel = strSel & ",tb1.J104709 as tb1_J104709"
        strSel = strSel & ",tb1.J104710 as tb1_J104710"
        strSel = strSel & ",tb1.J104711 as tb1_J104711"
        strSel = strSel & ",tb1.J104712 as tb1_J104712"
        strSel = strSel & ",tb1.J104713 as tb1_J104713"
        strSel = strSel & ",tb1.J104714 as tb1_J104714"
        strSel = strSel & ",tb1.J104715 as tb1_J104715"
        strSel = strSel & ",tb1.J104801 as tb1_J104801"
        strSel = strSel & ",tb1.J104802 as tb1_J104802"
        strSel = strSel & ",tb1.J104803 as tb1_J104803"
        strSel = strSel & ",tb1.J104804 as tb1_J104804"
        strSel = strSel & ",tb1.J104805 as tb1_J104805"
        strSel = strSel & ",tb1.J104806 as tb1_J104806"
        strSel = strSel & ",tb1.J104807 as tb1_J104807"
        strSel = strSel & ",tb1.J104808 as tb1_J104808"
        strSel = strSel & ",tb1.J104809 as tb1_J104809"
        strSel = strSel & ",tb1.J104810 as tb1_J104810"
        strSel = strSel & ",tb1.J104811 as tb1_J104811"
        strSel = strSel & ",tb1.J104812 as tb1_J104812"
        strSel = strSel & ",tb1.J104813 as tb1_J104813"
        strSel = strSel & ",tb1.J104814 as tb1_J104814"
        strSel = strSel & ",tb1.J104815 as tb1_J104815"
        strSel = strSel & " from JISY07001 as tb1"
        ' The year, code and gikbn1 insurer rule are built exactly as in J06001更11. For a given
        ' set of globals and gikbn1, both steps therefore pick the same insurers, and a gikbn1
        ' other than 0 or 1 selects nothing.
        strSel = strSel & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSel = strSel & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSel = strSel & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        strSel = strSel & "  and   " & gikbn1.ToString() & " = 0)"
        strSel = strSel & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) "
        strSel = strSel & " = 1 "
        strSel = strSel & " and   " & gikbn1.ToString() & "= 1))"

        ' Only the DIV 0 row of each selected insurer is cleared; 00 is a numeric literal equal to
        ' 0.
        strSel = strSel & "  and  tb1.DIV = 00 "

        Try

            'レセプト抽出
            odrRec = db.ExecuteSql2(strSel)

            ' With no matching rows, nothing is updated and the method still returns True.
            If odrRec.HasRows Then

                ' One UPDATE runs per row read, each affecting the row with that PKSEQ; statements
                ' already run stay applied if a later one fails.
                Do While odrRec.Read()
                    strUpd = "UPDATE JISY07001 SET "
                    ' The J1001xx, J1002xx, J1003xx, J1004xx and J1040xx groups, fifteen columns
                    ' each numbered 01 to 15, are set to empty text.
                    strUpd = strUpd & " J100101 = ''"
                    strUpd = strUpd & ",J100102 = ''"
                    strUpd = strUpd & ",J100103 = ''"
                    strUpd = strUpd & ",J100104 = ''"
                    strUpd = strUpd & ",J100105 = ''"
                    strUpd = strUpd & ",J100106 = ''"
                    strUpd = strUpd & ",J100107 = ''"
                    strUpd = strUpd & ",J100108 = ''"
                    strUpd = strUpd & ",J100109 = ''"
                    strUpd = strUpd & ",J100110 = ''"
                    strUpd = strUpd & ",J100111 = ''"
                    strUpd = strUpd & ",J100112 = ''"
                    strUpd = strUpd & ",J100113 = ''"
                    strUpd = strUpd & ",J100114 = ''"
                    strUpd = strUpd & ",J100115 = ''"
                    strUpd = strUpd & ",J100201 = ''"
                    strUpd = strUpd & ",J100202 = ''"
                    strUpd = strUpd & ",J100203 = ''"
                    strUpd = strUpd & ",J100204 = ''"
                    strUpd = strUpd & ",J100205 = ''"
                    strUpd = strUpd & ",J100206 = ''"
                    strUpd = strUpd & ",J100207 = ''"
                    strUpd = strUpd & ",J100208 = ''"
                    strUpd = strUpd & ",J100209 = ''"
                    strUpd = strUpd & ",J100210 = ''"
                    strUpd = strUpd & ",J100211 = ''"
                    strUpd = strUpd & ",J100212 = ''"
                    strUpd = strUpd & ",J100213 = ''"
                    strUpd = strUpd & ",J100214 = ''"
                    strUpd = strUpd & ",J100215 = ''"
                    strUpd = strUpd & ",J100301 = ''"
                    strUpd = strUpd & ",J100302 = ''"
                    strUpd = strUpd & ",J100303 = ''"
                    strUpd = strUpd & ",J100304 = ''"
                    strUpd = strUpd & ",J100305 = ''"
                    strUpd = strUpd & ",J100306 = ''"
                    strUpd = strUpd & ",J100307 = ''"
                    strUpd = strUpd & ",J100308 = ''"
                    strUpd = strUpd & ",J100309 = ''"
                    strUpd = strUpd & ",J100310 = ''"
                    strUpd = strUpd & ",J100311 = ''"
                    strUpd = strUpd & ",J100312 = ''"
                    strUpd = strUpd & ",J100313 = ''"
                    strUpd = strUpd & ",J100314 = ''"
                    strUpd = strUpd & ",J100315 = ''"
                    strUpd = strUpd & ",J100401 = ''"
                    strUpd = strUpd & ",J100402 = ''"
                    strUpd = strUpd & ",J100403 = ''"
                    strUpd = strUpd & ",J100404 = ''"
                    strUpd = strUpd & ",J100405 = ''"
                    strUpd = strUpd & ",J100406 = ''"
                    strUpd = strUpd & ",J100407 = ''"
                    strUpd = strUpd & ",J100408 = ''"
                    strUpd = strUpd & ",J100409 = ''"
                    strUpd = strUpd & ",J100410 = ''"
                    strUpd = strUpd & ",J100411 = ''"
                    strUpd = strUpd & ",J100412 = ''"
                    strUpd = strUpd & ",J100413 = ''"
                    strUpd = strUpd & ",J100414 = ''"
                    strUpd = strUpd & ",J100415 = ''"
                    strUpd = strUpd & ",J104001 = ''"
                    strUpd = strUpd & ",J104002 = ''"
                    strUpd = strUpd & ",J104003 = ''"
                    strUpd = strUpd & ",J104004 = ''"
                    strUpd = strUpd & ",J104005 = ''"
                    strUpd = strUpd & ",J104006 = ''"
                    strUpd = strUpd & ",J104007 = ''"
                    strUpd = strUpd & ",J104008 = ''"
                    strUpd = strUpd & ",J104009 = ''"
                    strUpd = strUpd & ",J104010 = ''"
                    strUpd = strUpd & ",J104011 = ''"
                    strUpd = strUpd & ",J104012 = ''"
                    strUpd = strUpd & ",J104013 = ''"
                    strUpd = strUpd & ",J104014 = ''"
                    strUpd = strUpd & ",J104015 = ''"
                    ' The J1041xx, J1044xx and J1045xx groups are set to zero; appending the
                    ' integer 0 to the string writes the bare literal 0.
                    strUpd = strUpd & ",J104101 =  " & 0
                    strUpd = strUpd & ",J104102 =  " & 0
                    strUpd = strUpd & ",J104103 =  " & 0
                    strUpd = strUpd & ",J104104 =  " & 0
                    strUpd = strUpd & ",J104105 =  " & 0
                    strUpd = strUpd & ",J104106 =  " & 0
                    strUpd = strUpd & ",J104107 =  " & 0
                    strUpd = strUpd & ",J104108 =  " & 0
                    strUpd = strUpd & ",J104109 =  " & 0
                    strUpd = strUpd & ",J104110 =  " & 0
                    strUpd = strUpd & ",J104111 =  " & 0
                    strUpd = strUpd & ",J104112 =  " & 0
                    strUpd = strUpd & ",J104113 =  " & 0
                    strUpd = strUpd & ",J104114 =  " & 0
                    strUpd = strUpd & ",J104115 =  " & 0
                    strUpd = strUpd & ",J104401 =  " & 0
                    strUpd = strUpd & ",J104402 =  " & 0
                    strUpd = strUpd & ",J104403 =  " & 0
                    strUpd = strUpd & ",J104404 =  " & 0
                    strUpd = strUpd & ",J104405 =  " & 0
                    strUpd = strUpd & ",J104406 =  " & 0
                    strUpd = strUpd & ",J104407 =  " & 0
                    strUpd = strUpd & ",J104408 =  " & 0
                    strUpd = strUpd & ",J104409 =  " & 0
                    strUpd = strUpd & ",J104410 =  " & 0
                    strUpd = strUpd & ",J104411 =  " & 0
                    strUpd = strUpd & ",J104412 =  " & 0
                    strUpd = strUpd & ",J104413 =  " & 0
                    strUpd = strUpd & ",J104414 =  " & 0
                    strUpd = strUpd & ",J104415 =  " & 0
                    strUpd = strUpd & ",J104501 =  " & 0
                    strUpd = strUpd & ",J104502 =  " & 0
                    strUpd = strUpd & ",J104503 =  " & 0
                    strUpd = strUpd & ",J104504 =  " & 0
                    strUpd = strUpd & ",J104505 =  " & 0
                    strUpd = strUpd & ",J104506 =  " & 0
                    strUpd = strUpd & ",J104507 =  " & 0
                    strUpd = strUpd & ",J104508 =  " & 0
                    strUpd = strUpd & ",J104509 =  " & 0
                    strUpd = strUpd & ",J104510 =  " & 0
                    strUpd = strUpd & ",J104511 =  " & 0
                    strUpd = strUpd & ",J104512 =  " & 0
                    strUpd = strUpd & ",J104513 =  " & 0
                    strUpd = strUpd & ",J104514 =  " & 0
                    strUpd = strUpd & ",J104515 =  " & 0
                    ' The J1042xx, J1047xx and J1048xx groups are not in this SET list, so they
                    ' keep their values. The row is matched by PKSEQ alone, which is written
                    ' unquoted.
                    strUpd = strUpd + (" where PKSEQ = " & odrRec!tb1_PKSEQ & ";")

                    'JISY07001更新
                    db.ExecuteSql(strUpd)

                Loop

            End If

            ' Reached only after every selected DIV 0 row has been updated.
            J06001更12 = True

            ' Exit Function still runs the Finally block, so the reader is disposed on success.
            Exit Function

        Catch ex As Exception
            ' The method name is prepended to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06001更12 " & ex.Message, ex)
        Finally
            ' odrRec stays Nothing if ExecuteSql2 threw, so it is only disposed when a reader was
            ' obtained.
            If odrRec IsNot Nothing Then
                odrRec.Dispose()
            End If
        End Try

    End Function

End Class
