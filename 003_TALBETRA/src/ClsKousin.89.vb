' Updates and deletes rows of table JISY07001 for one fiscal year (gﾈﾝﾄﾞ), prefecture number and
' insurer selection, all taken from class-level globals. J06001Z更23 copies values from JISY07WK
' rows whose DIV lies in 16..30 into the numbered column slot 01..15 of the matching JISY07001
' row. J06001Z更24 sets SEL to 1 or 0 on each DIV 04 row, based on a value looked up in JISY07WK.
' J06001Z更25, like the no-match branch of J06001Z更23, deletes DIV 04 rows whose SEL is 1, so
' J06001Z更24 has to set SEL first for that delete to remove the intended rows. Every statement is
' built as concatenated SQL text, and QuoteTextConv escapes the values placed inside quoted
' literals.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '  -----------------------------------------------------------------------
    '  ■機能：J06001Z 給付実績収録（患者ごとの合計（診療月：合計）訂正（その他））  のＷＫの点検リストの更新（診療月：その他（自己負担額減額））
    '  ■引数：なし(ｸﾞﾛｰﾊﾞﾙで渡す)
    '  ■戻値：なし
    '  -----------------------------------------------------------------------
    Public Function J06001Z更23(gikbn1 As Integer) As Boolean

        ' Reads every JISY07001 DIV 04 row that joins a JISY07WK row on NENDO, TCD and HCD, then
        ' issues one UPDATE for each joined pair; when the join yields nothing it deletes flagged
        ' rows instead. The function either returns True or throws, so False is never returned.
        Dim dr As OdbcDataReader = Nothing
        Dim cmd As String
        Dim ret As Boolean = False

        '組合せ照合
        cmd = "select "
        cmd += " tb1.PKSEQ as tb1_PKSEQ"
        cmd += ",tb1.NENDO as tb1_NENDO"
        cmd += ",tb1.TUKI as tb1_TUKI"
        cmd += ",tb1.TCD as tb1_TCD"
        cmd += ",tb1.HCD as tb1_HCD"
        cmd += ",tb1.DIV as tb1_DIV"
        cmd += ",tb1.CHKKEY as tb1_CHKKEY"
        cmd += ",tb1.J200101 as tb1_J200101"
        cmd += ",tb1.J200102 as tb1_J200102"
        cmd += ",tb1.J200103 as tb1_J200103"
        cmd += ",tb1.J200104 as tb1_J200104"
        cmd += ",tb1.J200105 as tb1_J200105"
        cmd += ",tb1.J200106 as tb1_J200106"
        cmd += ",tb1.J200107 as tb1_J200107"
        cmd += ",tb1.J200108 as tb1_J200108"
        cmd += ",tb1.J200109 as tb1_J200109"
        cmd += ",tb1.J200110 as tb1_J200110"
        cmd += ",tb1.J200111 as tb1_J200111"
        cmd += ",tb1.J200112 as tb1_J200112"
        cmd += ",tb1.J200113 as tb1_J200113"
        cmd += ",tb1.J200114 as tb1_J200114"
        cmd += ",tb1.J200115 as tb1_J200115"
        cmd += ",tb1.J200201 as tb1_J200201"
        cmd += ",tb1.J200202 as tb1_J200202"
        cmd += ",tb1.J200203 as tb1_J200203"
        cmd += ",tb1.J200204 as tb1_J200204"
        cmd += ",tb1.J200205 as tb1_J200205"
        cmd += ",tb1.J200206 as tb1_J200206"
        cmd += ",tb1.J200207 as tb1_J200207"
        cmd += ",tb1.J200208 as tb1_J200208"
        cmd += ",tb1.J200209 as tb1_J200209"
        cmd += ",tb1.J200210 as tb1_J200210"
        cmd += ",tb1.J200211 as tb1_J200211"
        cmd += ",tb1.J200212 as tb1_J200212"
        cmd += ",tb1.J200213 as tb1_J200213"
        cmd += ",tb1.J200214 as tb1_J200214"
        cmd += ",tb1.J200215 as tb1_J200215"
        cmd += ",tb1.J200301 as tb1_J200301"
        cmd += ",tb1.J200302 as tb1_J200302"
        cmd += ",tb1.J200303 as tb1_J200303"
        cmd += ",tb1.J200304 as tb1_J200304"
        cmd += ",tb1.J200305 as tb1_J200305"
        cmd += ",tb1.J200306 as tb1_J200306"
        cmd += ",tb1.J200307 as tb1_J200307"
        cmd += ",tb1.J200308 as tb1_J200308"
        cmd += ",tb1.J200309 as tb1_J200309"
        cmd += ",tb1.J200310 as tb1_J200310"
        cmd += ",tb1.J200311 as tb1_J200311"
        cmd += ",tb1.J200312 as tb1_J200312"
        cmd += ",tb1.J200313 as tb1_J200313"
        cmd += ",tb1.J200314 as tb1_J200314"
        cmd += ",tb1.J200315 as tb1_J200315"
        cmd += ",tb1.J200401 as tb1_J200401"
        cmd += ",tb1.J200402 as tb1_J200402"
        cmd += ",tb1.J200403 as tb1_J200403"
        cmd += ",tb1.J200404 as tb1_J200404"
        cmd += ",tb1.J200405 as tb1_J200405"
        cmd += ",tb1.J200406 as tb1_J200406"
        cmd += ",tb1.J200407 as tb1_J200407"
        cmd += ",tb1.J200408 as tb1_J200408"
        cmd += ",tb1.J200409 as tb1_J200409"
        cmd += ",tb1.J200410 as tb1_J200410"
        cmd += ",tb1.J200411 as tb1_J200411"
        cmd += ",tb1.J200412 as tb1_J200412"
        cmd += ",tb1.J200413 as tb1_J200413"
        cmd += ",tb1.J200414 as tb1_J200414"
        cmd += ",tb1.J200415 as tb1_J200415"
        cmd += ",tb1.J204001 as tb1_J204001"
        cmd += ",tb1.J204002 as tb1_J204002"
        cmd += ",tb1.J204003 as tb1_J204003"
        cmd += ",tb1.J204004 as tb1_J204004"
        cmd += ",tb1.J204005 as tb1_J204005"
        cmd += ",tb1.J204006 as tb1_J204006"
        cmd += ",tb1.J204007 as tb1_J204007"
        cmd += ",tb1.J204008 as tb1_J204008"
        cmd += ",tb1.J204009 as tb1_J204009"
        cmd += ",tb1.J204010 as tb1_J204010"
        cmd += ",tb1.J204011 as tb1_J204011"
        cmd += ",tb1.J204012 as tb1_J204012"
        cmd += ",tb1.J204013 as tb1_J204013"
        cmd += ",tb1.J204014 as tb1_J204014"
        cmd += ",tb1.J204015 as tb1_J204015"
        cmd += ",tb1.J204101 as tb1_J204101"
        cmd += ",tb1.J204102 as tb1_J204102"
        cmd += ",tb1.J204103 as tb1_J204103"
        cmd += ",tb1.J204104 as tb1_J204104"
        cmd += ",tb1.J204105 as tb1_J204105"
        cmd += ",tb1.J204106 as tb1_J204106"
        cmd += ",tb1.J204107 as tb1_J204107"
        cmd += ",tb1.J204108 as tb1_J204108"
        cmd += ",tb1.J204109 as tb1_J204109"
        cmd += ",tb1.J204110 as tb1_J204110"
        cmd += ",tb1.J204111 as tb1_J204111"
        cmd += ",tb1.J204112 as tb1_J204112"
        cmd += ",tb1.J204113 as tb1_J204113"
        cmd += ",tb1.J204114 as tb1_J204114"
        cmd += ",tb1.J204115 as tb1_J204115"
        cmd += ",tb1.J204201 as tb1_J204201"
        cmd += ",tb1.J204202 as tb1_J204202"
        cmd += ",tb1.J204203 as tb1_J204203"
        cmd += ",tb1.J204204 as tb1_J204204"
        cmd += ",tb1.J204205 as tb1_J204205"
        cmd += ",tb1.J204206 as tb1_J204206"
        cmd += ",tb1.J204207 as tb1_J204207"
        cmd += ",tb1.J204208 as tb1_J204208"
        cmd += ",tb1.J204209 as tb1_J204209"
        cmd += ",tb1.J204210 as tb1_J204210"
        cmd += ",tb1.J204211 as tb1_J204211"
        cmd += ",tb1.J204212 as tb1_J204212"
        cmd += ",tb1.J204213 as tb1_J204213"
        cmd += ",tb1.J204214 as tb1_J204214"
        cmd += ",tb1.J204215 as tb1_J204215"
        cmd += ",tb1.J204401 as tb1_J204401"
        cmd += ",tb1.J204402 as tb1_J204402"
        cmd += ",tb1.J204403 as tb1_J204403"
        cmd += ",tb1.J204404 as tb1_J204404"
        cmd += ",tb1.J204405 as tb1_J204405"
        cmd += ",tb1.J204406 as tb1_J204406"
        cmd += ",tb1.J204407 as tb1_J204407"
        cmd += ",tb1.J204408 as tb1_J204408"
        cmd += ",tb1.J204409 as tb1_J204409"
        cmd += ",tb1.J204410 as tb1_J204410"
        cmd += ",tb1.J204411 as tb1_J204411"
        cmd += ",tb1.J204412 as tb1_J204412"
        cmd += ",tb1.J204413 as tb1_J204413"
        cmd += ",tb1.J204414 as tb1_J204414"
        cmd += ",tb1.J204415 as tb1_J204415"
        cmd += ",tb1.J204501 as tb1_J204501"
        cmd += ",tb1.J204502 as tb1_J204502"
        cmd += ",tb1.J204503 as tb1_J204503"
        cmd += ",tb1.J204504 as tb1_J204504"
        cmd += ",tb1.J204505 as tb1_J204505"
        cmd += ",tb1.J204506 as tb1_J204506"
        cmd += ",tb1.J204507 as tb1_J204507"
        cmd += ",tb1.J204508 as tb1_J204508"
        cmd += ",tb1.J204509 as tb1_J204509"
        cmd += ",tb1.J204510 as tb1_J204510"
        cmd += ",tb1.J204511 as tb1_J204511"
        cmd += ",tb1.J204512 as tb1_J204512"
        cmd += ",tb1.J204513 as tb1_J204513"
        cmd += ",tb1.J204514 as tb1_J204514"
        cmd += ",tb1.J204515 as tb1_J204515"
        cmd += ",tb1.J204701 as tb1_J204701"
        cmd += ",tb1.J204702 as tb1_J204702"
        cmd += ",tb1.J204703 as tb1_J204703"
        cmd += ",tb1.J204704 as tb1_J204704"
        cmd += ",tb1.J204705 as tb1_J204705"
        cmd += ",tb1.J204706 as tb1_J204706"
        cmd += ",tb1.J204707 as tb1_J204707"
        cmd += ",tb1.J204708 as tb1_J204708"
        cmd += ",tb1.J204709 as tb1_J204709"
        cmd += ",tb1.J204710 as tb1_J204710"
        cmd += ",tb1.J204711 as tb1_J204711"
        cmd += ",tb1.J204712 as tb1_J204712"
        cmd += ",tb1.J204713 as tb1_J204713"
        cmd += ",tb1.J204714 as tb1_J204714"
        cmd += ",tb1.J204715 as tb1_J204715"
        cmd += ",tb1.J204801 as tb1_J204801"
        cmd += ",tb1.J204802 as tb1_J204802"
        cmd += ",tb1.J204803 as tb1_J204803"
        cmd += ",tb1.J204804 as tb1_J204804"
        cmd += ",tb1.J204805 as tb1_J204805"
        cmd += ",tb1.J204806 as tb1_J204806"
        cmd += ",tb1.J204807 as tb1_J204807"
        cmd += ",tb1.J204808 as tb1_J204808"
        cmd += ",tb1.J204809 as tb1_J204809"
        cmd += ",tb1.J204810 as tb1_J204810"
        cmd += ",tb1.J204811 as tb1_J204811"
        cmd += ",tb1.J204812 as tb1_J204812"
        cmd += ",tb1.J204813 as tb1_J204813"
        cmd += ",tb1.J204814 as tb1_J204814"
        cmd += ",tb1.J204815 as tb1_J204815"

        ' Of the selected columns, the loop reads only these tb2 columns and tb1_PKSEQ; tb2_DIV
        ' picks which numbered slot of the tb1 row receives the values.
        cmd += ",tb2.DIV as tb2_DIV"
        cmd += ",tb2.J0001 as tb2_J0001"
        cmd += ",tb2.J0002 as tb2_J0002"
        cmd += ",tb2.J0003 as tb2_J0003"
        cmd += ",tb2.J0004 as tb2_J0004"
        cmd += ",tb2.J0040 as tb2_J0040"
        cmd += ",tb2.J0041 as tb2_J0041"
        cmd += ",tb2.J0044 as tb2_J0044"
        cmd += " from JISY07001 as tb1"
        ' A JISY07001 row appears once for each matching JISY07WK row, so one tb1 row can be
        ' updated several times, once per distinct tb2.DIV.
        cmd += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        cmd += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        cmd += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 chooses the insurer filter: 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps
        ' every HCD whose 保険者マスタ row for the same TCD has SEL 1, and any other value matches no
        ' rows.
        cmd += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        cmd += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString() & "= 1))"
        cmd += " and  tb1.NENDO = tb2.NENDO"
        cmd += "  and  tb1.TCD = tb2.TCD"
        cmd += "  and  tb1.HCD = tb2.HCD"
        cmd += "  and  tb1.DIV = 04"
        ' DIV 16 to 30 is the range that the subtraction in the loop turns into column suffixes 01
        ' to 15, the same suffixes selected from tb1 above.
        cmd += "  and  tb2.DIV >= 16"
        cmd += "  and  tb2.DIV <= 30"

        Try

            ' db.ExecuteSql2 supplies the reader walked below, while db.ExecuteSql runs each
            ' UPDATE built inside the loop.
            dr = db.ExecuteSql2(cmd)
            If dr.HasRows Then

                Do While dr.Read

                    ' Maps the work row's DIV onto a column slot: DIV 18 gives kbn 3, which the d2
                    ' format turns into 03, so the UPDATE writes J200103, J200203 and so on up to
                    ' J204503.
                    Dim kbn As Integer = CInt(dr("tb2_DIV") - 15)

                    cmd = "UPDATE JISY07001 SET "
                    ' Text values pass through QuoteTextConv so that an embedded quote cannot end
                    ' the literal early; J2041 and J2044 below are inserted without quotes, as
                    ' numeric literals.
                    cmd += " J2001" & kbn.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0001")) + "'"
                    cmd += ",J2002" & kbn.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0002")) + "'"
                    cmd += ",J2003" & kbn.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0003")) + "'"
                    cmd += ",J2004" & kbn.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0004")) + "'"
                    cmd += ",J2040" & kbn.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0040")) + "'"
                    cmd += ",J2041" & kbn.ToString("d2") & "=" & dr("tb2_J0041")
                    cmd += ",J2044" & kbn.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J2045 is the product of J0041 and J0044 (for example 120 times 3 is 360),
                    ' passed through cm.Round with arguments 0 and 1, then formatted without group
                    ' separators so it stays a plain numeric literal.
                    cmd += ",J2045" & kbn.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(CDec(dr("tb2_J0041") * dr("tb2_J0044")), 0, 1))
                    ' PKSEQ limits each UPDATE to the single tb1 row that produced this reader
                    ' row.
                    cmd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(cmd)

                Loop
            Else    '該当するデータがない場合は更新するデータがないため以降の処理は実行しない
                ' With no joined work rows, this branch deletes the rows in the same scope that
                ' are DIV 04, HCD 1 to 299 and SEL 1. It uses the same filter as J06001Z更25, but
                ' with the parameter in place of the global giKbn1.
                cmd = "Delete From JISY07001 as tb1 "
                cmd += " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
                cmd += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
                cmd += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
                cmd += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString() & "= 1))"
                ' The literals 001 and 299 are numeric, so this is the range 1 to 299.
                cmd += " and  tb1.HCD between 001 and 299"
                cmd += "  and  tb1.DIV = 04"
                cmd += "  and  tb1.SEL = 1 "
                db.ExecuteSql(cmd)
            End If

            ' Reached only when the select and every update, or the delete, finished without an
            ' exception.
            ret = True

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException, so the caller can tell which step failed.
            Throw New Exception("J06001Z更23 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw; it is still Nothing if
            ' ExecuteSql2 itself failed.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret

    End Function

    '  文字列リテラル内に埋め込む値の単一引用符を二重化する
    Private Function QuoteTextConv(value As Object) As String
        ' Convert.ToString turns the column value into text, and each single quote is doubled, so
        ' a value such as it's becomes it''s inside a SQL literal.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    '  -----------------------------------------------------------------------
    '  ■機能：J06001Z 給付実績収録（患者ごとの合計（診療月：合計）訂正（その他））  の本人一部負担額減額認定の点検リストの更新（診療月：本人一部負担額減額認定）
    '  ■引数：なし(ｸﾞﾛｰﾊﾞﾙで渡す)
    '  ■戻値：なし
    '  -----------------------------------------------------------------------
    Public Function J06001Z更24(gikbn1 As Integer) As Boolean

        ' Recomputes SEL for every JISY07001 row in the NENDO, TCD and insurer scope with HCD 1 to
        ' 299 and DIV 04, with one UPDATE per row keyed on PKSEQ. Unlike J06001Z更23 it has no
        ' branch for an empty result: with no rows it changes nothing and still returns True.
        Dim dr As OdbcDataReader = Nothing
        Dim cmd As String
        Dim ret As Boolean = False

        '組合せ照合
        cmd = "select "
        cmd += " tb1.PKSEQ as tb1_PKSEQ"
        cmd += ",tb1.SEL as tb1_SEL"
        cmd += ",tb1.NENDO as tb1_NENDO"
        cmd += ",tb1.TCD as tb1_TCD"
        cmd += ",tb1.HCD as tb1_HCD"
        cmd += " from JISY07001 as tb1"
        cmd += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        cmd += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        cmd += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)"
        cmd += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString() & "= 1))"
        cmd += "  and  tb1.HCD between 001 and 299"
        cmd += "  and  tb1.DIV = 04 "

        Try

            dr = db.ExecuteSql2(cmd)
            If dr.HasRows Then

                Do While dr.Read

                    ' Refer5 is called on table JISY07WK with a condition on this row's NENDO
                    ' (quoted) and its TCD and HCD (unquoted), and its Decimal result is the value
                    ' tested below.
                    Dim SELECTVALUE As Decimal = Refer5("JISY07WK", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    cmd = "UPDATE JISY07001 SET "
                    ' A looked-up value under 16 flags the row with SEL 1, which the deletes in
                    ' J06001Z更25 and J06001Z更23 act on; for example 15 gives SEL 1 and 16 gives
                    ' SEL 0.
                    cmd += " SEL =  " & If(SELECTVALUE < 16, 1, 0)
                    cmd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(cmd)

                Loop

            End If

            ret = True

        Catch ex As Exception
            ' Same wrapping as in J06001Z更23, with this method's name as the prefix.
            Throw New Exception("J06001Z更24 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret

    End Function

    '  -----------------------------------------------------------------------
    '  ■機能：J06001Z 一部負担金減額、食事療養額減額の自己負担額減額区分が
    '  ■引数：なし(ｸﾞﾛｰﾊﾞﾙを利用)
    '  ■戻値：なし
    '  -----------------------------------------------------------------------
    Public Function J06001Z更25() As Boolean

        Dim cmd As String
        Dim ret As Boolean = False

        ' Deletes, in one statement, the DIV 04 rows with HCD 1 to 299 and SEL 1 in the current
        ' NENDO and TCD scope. It takes no parameter: giKbn1 here is a class-level or global
        ' value, not the gikbn1 parameter that shadows it in the other two methods, so the caller
        ' must set it before calling.
        cmd = " " & " Delete From JISY07001 as tb1 "
        cmd &= " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " " & " and   " & giKbn1 & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & giKbn1 & "= 1))" & " " & " and  tb1.HCD between 001 and 299 " & " and  tb1.DIV = 04 " & " and  tb1.SEL = 1 "
        Try

            ' A failure is rethrown with the method name as a prefix, so the function either
            ' returns True or throws.
            db.ExecuteSql(cmd)

            ret = True

        Catch ex As Exception
            Throw New Exception("J06001Z更25 " & ex.Message, ex)
        End Try

        Return ret

    End Function
End Class
