' Builds fixed-width output records by flattening rows of JISY08F11B into columns of the shared
' two-dimensional array JISYFDW. DJOY07016F11 first turns the prefecture and insurer inputs into
' integer text with ToNumericLiteral7 and reads the base rows (DIV 53) for a range of years. For
' each base row it runs a second query that fetches the six category rows (DIV 54 to 59) with the
' same year, prefecture and insurer. It buffers those values in buf, then formats the base row and
' the six categories into one new column of JISYFDW, whose index comes from the shared counter
' OUTCNT. Calls append after whatever JISYFDW and OUTCNT already hold, so successive calls
' accumulate records.
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    '縦持ち連結
    Public Function DJOY07016F11(g開始年度 As String, g終了年度 As String,
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Only the last statement sets True, and every error inside the Try is rethrown, so a call
        ' either returns True or raises an exception. Errors from building the first query, such
        ' as a prefecture number that ToNumericLiteral7 cannot parse, happen before the Try and
        ' reach the caller without the method-name prefix.
        DJOY07016F11 = False

        ' Reader over the base rows; it stays open while each category query runs and is closed
        ' only in the Finally block.
        Dim dbReader As OdbcDataReader = Nothing
        ' Reader for the current base row's category query; it is replaced on every loop pass, so
        ' at most one is open at a time.
        Dim dbReader0 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL0 As String = ""
        ' Besides the three key columns, the select list returns the label column J0001 and eight
        ' amount columns, J0011 to J0015 and J0017 to J0019, all read later by their tb1_ aliases.
        strSQL = "Select "

        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        ' These repeat the key columns under the same aliases; both copies hold the same values,
        ' so a lookup by alias gets the same result whichever copy it finds.
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        ' Only DIV 53 rows are taken as base rows here; the category rows with the same key are
        ' fetched per base row further down.
        strSQL = strSQL & " from JISY08F11B As tb1 "

        ' VB's string equality treats Nothing the same as "", so an empty or Nothing insurer
        ' number selects every insurer of the prefecture, while any other value must parse as an
        ' integer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted text with single quotes doubled, and the range includes
            ' both ends. A row is kept only if its insurer exists in 保険者マスタ for the same
            ' prefecture and 報告マスタ gives J_FPD = 1; under SQL rules, a missing 報告マスタ row makes
            ' that comparison NULL and drops the row. The 14 insurer codes 901 to 914 are always
            ' excluded.
            strSQL = strSQL &
                    " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and   tb1.TCD=" & ToNumericLiteral7(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                    " and   tb1.DIV=53 and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' " &
                    "and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"   '20200825電連化新規追加
        Else
            ' Same filter as the other branch, narrowed to the one insurer number, which is
            ' inserted as plain integer text.
            strSQL = strSQL &
                    " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and   tb1.TCD=" & ToNumericLiteral7(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & ToNumericLiteral7(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                    "   and   tb1.DIV=53 and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' " &
                    "and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "   '20200825電連化新規追加
        End If
        ' The Try covers executing both queries and formatting every record, so a failure partway
        ' leaves the columns already appended by this call in JISYFDW and OUTCNT.
        Try

            ' Executes the base query through dbj and keeps the returned reader for the loop.
            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no base rows, nothing is appended, OUTCNT keeps its value and the call still
            ' returns True.
            If dbReader.HasRows Then
                Do While dbReader.Read

                    ' The base row's year is held as a Date so that it can be written back into
                    ' the category query as a formatted literal.
                    Dim JIGYOUNENDO As Date '年度
                    JIGYOUNENDO = dbReader("tb1_NENDO")
                    strSQL0 = ""
                    strSQL0 = strSQL0 & "SELECT "
                    ' Each of the six aliases t1 to t6 contributes the same nine columns, prefixed
                    ' with its alias so that the reads below can tell the categories apart.
                    strSQL0 = strSQL0 & "t1.J0001 As t1_J0001," &
                                        "t1.J0011 As t1_J0011," &
                                        "t1.J0012 As t1_J0012," &
                                        "t1.J0013 As t1_J0013," &
                                        "t1.J0014 As t1_J0014," &
                                        "t1.J0015 As t1_J0015," &
                                        "t1.J0017 As t1_J0017," &
                                        "t1.J0018 As t1_J0018," &
                                        "t1.J0019 As t1_J0019," &
                                        "t2.J0001 As t2_J0001," &
                                        "t2.J0011 As t2_J0011," &
                                        "t2.J0012 As t2_J0012," &
                                        "t2.J0013 As t2_J0013," &
                                        "t2.J0014 As t2_J0014," &
                                        "t2.J0015 As t2_J0015," &
                                        "t2.J0017 As t2_J0017," &
                                        "t2.J0018 As t2_J0018," &
                                        "t2.J0019 As t2_J0019," &
                                        "t3.J0001 As t3_J0001," &
                                        "t3.J0011 As t3_J0011," &
                                        "t3.J0012 As t3_J0012," &
                                        "t3.J0013 As t3_J0013," &
                                        "t3.J0014 As t3_J0014," &
                                        "t3.J0015 As t3_J0015," &
                                        "t3.J0017 As t3_J0017," &
                                        "t3.J0018 As t3_J0018," &
                                        "t3.J0019 As t3_J0019," &
                                        "t4.J0001 As t4_J0001," &
                                        "t4.J0011 As t4_J0011," &
                                        "t4.J0012 As t4_J0012," &
                                        "t4.J0013 As t4_J0013," &
                                        "t4.J0014 As t4_J0014," &
                                        "t4.J0015 As t4_J0015," &
                                        "t4.J0017 As t4_J0017," &
                                        "t4.J0018 As t4_J0018," &
                                        "t4.J0019 As t4_J0019," &
                                        "t5.J0001 As t5_J0001," &
                                        "t5.J0011 As t5_J0011," &
                                        "t5.J0012 As t5_J0012," &
                                        "t5.J0013 As t5_J0013," &
                                        "t5.J0014 As t5_J0014," &
                                        "t5.J0015 As t5_J0015," &
                                        "t5.J0017 As t5_J0017," &
                                        "t5.J0018 As t5_J0018," &
                                        "t5.J0019 As t5_J0019," &
                                        "t6.J0001 As t6_J0001," &
                                        "t6.J0011 As t6_J0011," &
                                        "t6.J0012 As t6_J0012," &
                                        "t6.J0013 As t6_J0013," &
                                        "t6.J0014 As t6_J0014," &
                                        "t6.J0015 As t6_J0015," &
                                        "t6.J0017 As t6_J0017," &
                                        "t6.J0018 As t6_J0018," &
                                        "t6.J0019 As t6_J0019"

                    ' Listing six aliases with commas is an inner join. If any one of the six
                    ' category rows is missing for the key, the query returns no row at all, and
                    ' all six categories fall back to their start values.
                    strSQL0 = strSQL0 &
                                        " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"

                    ' Every alias is tied to t1's year, prefecture and insurer, and t1 is pinned
                    ' to the current base row. The slash in the "yyyy/MM/dd" format stands for the
                    ' current culture's date separator, and the prefecture and insurer values go
                    ' in unquoted, as the reader returned them.
                    strSQL0 = strSQL0 &
                        " WHERE t1.NENDO = t2.NENDO " &
                               "AND t1.TCD   = t2.TCD " &
                               "AND t1.HCD   = t2.HCD " &
                               "AND t1.NENDO = t3.NENDO " &
                               "AND t1.TCD   = t3.TCD " &
                               "AND t1.HCD   = t3.HCD " &
                               "AND t1.NENDO = t4.NENDO " &
                               "AND t1.TCD   = t4.TCD " &
                               "AND t1.HCD   = t4.HCD " &
                               "AND t1.NENDO = t5.NENDO " &
                               "AND t1.TCD   = t5.TCD " &
                               "AND t1.HCD   = t5.HCD " &
                               "AND t1.NENDO = t6.NENDO " &
                               "AND t1.TCD   = t6.TCD " &
                               "AND t1.HCD   = t6.HCD " &
                               "AND  t1.NENDO='" & JIGYOUNENDO.ToString("yyyy/MM/dd") & "'" &
                               " AND t1.TCD=" & dbReader("tb1_TCD") &
                               " AND t1.HCD=" & dbReader("tb1_HCD")
                    ' Alias tn is pinned to DIV 53 + n, so t1 reads DIV 54 and t6 reads DIV 59;
                    ' the sums are evaluated by the database.
                    strSQL0 = strSQL0 & _
                       " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"

                    ' The previous pass's reader is closed before its variable is overwritten, so
                    ' no reader from an earlier row is left open.
                    If dbReader0 IsNot Nothing Then dbReader0.Dispose()
                    dbReader0 = dbj.ExecuteSql2(strSQL0)

                    ' 55 slots, with indices 0 to 53 holding six categories of nine columns each;
                    ' slot 54 is never set. When the category query has no rows, every slot keeps
                    ' its start value ("0" for the amounts).
                    Dim buf(54) As String
                    ' The list skips every index that is 0 or 6 modulo 9. Those are the J0001
                    ' label slots (0, 9, 18, 27, 36, 45) and the J0017 slots (6, 15, 24, 33, 42,
                    ' 51), which stay Nothing rather than "0" when no value is read into them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        buf(k) = "0"
                    Next
                    ' Read is called once, so if the join yields several rows for the key, only
                    ' the first is used.
                    If dbReader0.HasRows AndAlso dbReader0.Read() Then
                        ' Column k of category n goes to buf((n - 1) * 9 + k). Here k is 0 for
                        ' J0001, 1 to 5 for J0011 to J0015, and 6 to 8 for J0017 to J0019. For
                        ' example t3_J0013 lands in buf(21). A NULL column leaves its slot at its
                        ' start value.
                        If Not IsDBNull(dbReader0("t1_J0001")) Then
                            buf(00) = dbReader0("t1_J0001")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0011")) Then
                            buf(01) = dbReader0("t1_J0011")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0012")) Then
                            buf(02) = dbReader0("t1_J0012")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0013")) Then
                            buf(03) = dbReader0("t1_J0013")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0014")) Then
                            buf(04) = dbReader0("t1_J0014")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0015")) Then
                            buf(05) = dbReader0("t1_J0015")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0017")) Then
                            buf(06) = dbReader0("t1_J0017")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0018")) Then
                            buf(07) = dbReader0("t1_J0018")
                        End If
                        If Not IsDBNull(dbReader0("t1_J0019")) Then
                            buf(08) = dbReader0("t1_J0019")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0001")) Then
                            buf(09) = dbReader0("t2_J0001")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0011")) Then
                            buf(10) = dbReader0("t2_J0011")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0012")) Then
                            buf(11) = dbReader0("t2_J0012")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0013")) Then
                            buf(12) = dbReader0("t2_J0013")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0014")) Then
                            buf(13) = dbReader0("t2_J0014")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0015")) Then
                            buf(14) = dbReader0("t2_J0015")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0017")) Then
                            buf(15) = dbReader0("t2_J0017")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0018")) Then
                            buf(16) = dbReader0("t2_J0018")
                        End If
                        If Not IsDBNull(dbReader0("t2_J0019")) Then
                            buf(17) = dbReader0("t2_J0019")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0001")) Then
                            buf(18) = dbReader0("t3_J0001")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0011")) Then
                            buf(19) = dbReader0("t3_J0011")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0012")) Then
                            buf(20) = dbReader0("t3_J0012")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0013")) Then
                            buf(21) = dbReader0("t3_J0013")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0014")) Then
                            buf(22) = dbReader0("t3_J0014")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0015")) Then
                            buf(23) = dbReader0("t3_J0015")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0017")) Then
                            buf(24) = dbReader0("t3_J0017")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0018")) Then
                            buf(25) = dbReader0("t3_J0018")
                        End If
                        If Not IsDBNull(dbReader0("t3_J0019")) Then
                            buf(26) = dbReader0("t3_J0019")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0001")) Then
                            buf(27) = dbReader0("t4_J0001")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0011")) Then
                            buf(28) = dbReader0("t4_J0011")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0012")) Then
                            buf(29) = dbReader0("t4_J0012")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0013")) Then
                            buf(30) = dbReader0("t4_J0013")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0014")) Then
                            buf(31) = dbReader0("t4_J0014")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0015")) Then
                            buf(32) = dbReader0("t4_J0015")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0017")) Then
                            buf(33) = dbReader0("t4_J0017")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0018")) Then
                            buf(34) = dbReader0("t4_J0018")
                        End If
                        If Not IsDBNull(dbReader0("t4_J0019")) Then
                            buf(35) = dbReader0("t4_J0019")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0001")) Then
                            buf(36) = dbReader0("t5_J0001")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0011")) Then
                            buf(37) = dbReader0("t5_J0011")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0012")) Then
                            buf(38) = dbReader0("t5_J0012")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0013")) Then
                            buf(39) = dbReader0("t5_J0013")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0014")) Then
                            buf(40) = dbReader0("t5_J0014")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0015")) Then
                            buf(41) = dbReader0("t5_J0015")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0017")) Then
                            buf(42) = dbReader0("t5_J0017")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0018")) Then
                            buf(43) = dbReader0("t5_J0018")
                        End If
                        If Not IsDBNull(dbReader0("t5_J0019")) Then
                            buf(44) = dbReader0("t5_J0019")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0001")) Then
                            buf(45) = dbReader0("t6_J0001")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0011")) Then
                            buf(46) = dbReader0("t6_J0011")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0012")) Then
                            buf(47) = dbReader0("t6_J0012")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0013")) Then
                            buf(48) = dbReader0("t6_J0013")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0014")) Then
                            buf(49) = dbReader0("t6_J0014")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0015")) Then
                            buf(50) = dbReader0("t6_J0015")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0017")) Then
                            buf(51) = dbReader0("t6_J0017")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0018")) Then
                            buf(52) = dbReader0("t6_J0018")
                        End If
                        If Not IsDBNull(dbReader0("t6_J0019")) Then
                            buf(53) = dbReader0("t6_J0019")
                        End If
                    End If

                    ' These locals copy the buffered slots under per-category names: GYOUNAIYOUnS
                    ' is category n's J0001 label, taken from buf((n - 1) * 9).
                    Dim GYOUNAIYOU1S As String = buf(00)
                    Dim GYOUNAIYOU2S As String = buf(09)
                    Dim GYOUNAIYOU3S As String = buf(18)
                    Dim GYOUNAIYOU4S As String = buf(27)
                    Dim GYOUNAIYOU5S As String = buf(36)
                    Dim GYOUNAIYOU6S As String = buf(45)

                    ' GYOUNAIYOUnNo1 to No5 hold J0011 to J0015, No6 holds J0017, and No7 and No8
                    ' hold J0018 and J0019. For example, GYOUNAIYOU4No2 is buf(29), which is
                    ' t4_J0012.
                    Dim GYOUNAIYOU1No1 As String = buf(01)
                    Dim GYOUNAIYOU2No1 As String = buf(10)
                    Dim GYOUNAIYOU3No1 As String = buf(19)
                    Dim GYOUNAIYOU4No1 As String = buf(28)
                    Dim GYOUNAIYOU5No1 As String = buf(37)
                    Dim GYOUNAIYOU6No1 As String = buf(46)

                    Dim GYOUNAIYOU1No2 As String = buf(02)
                    Dim GYOUNAIYOU2No2 As String = buf(11)
                    Dim GYOUNAIYOU3No2 As String = buf(20)
                    Dim GYOUNAIYOU4No2 As String = buf(29)
                    Dim GYOUNAIYOU5No2 As String = buf(38)
                    Dim GYOUNAIYOU6No2 As String = buf(47)

                    Dim GYOUNAIYOU1No3 As String = buf(03)
                    Dim GYOUNAIYOU2No3 As String = buf(12)
                    Dim GYOUNAIYOU3No3 As String = buf(21)
                    Dim GYOUNAIYOU4No3 As String = buf(30)
                    Dim GYOUNAIYOU5No3 As String = buf(39)
                    Dim GYOUNAIYOU6No3 As String = buf(48)

                    Dim GYOUNAIYOU1No4 As String = buf(04)
                    Dim GYOUNAIYOU2No4 As String = buf(13)
                    Dim GYOUNAIYOU3No4 As String = buf(22)
                    Dim GYOUNAIYOU4No4 As String = buf(31)
                    Dim GYOUNAIYOU5No4 As String = buf(40)
                    Dim GYOUNAIYOU6No4 As String = buf(49)

                    Dim GYOUNAIYOU1No5 As String = buf(05)
                    Dim GYOUNAIYOU2No5 As String = buf(14)
                    Dim GYOUNAIYOU3No5 As String = buf(23)
                    Dim GYOUNAIYOU4No5 As String = buf(32)
                    Dim GYOUNAIYOU5No5 As String = buf(41)
                    Dim GYOUNAIYOU6No5 As String = buf(50)

                    Dim GYOUNAIYOU1No6 As String = buf(06)
                    Dim GYOUNAIYOU2No6 As String = buf(15)
                    Dim GYOUNAIYOU3No6 As String = buf(24)
                    Dim GYOUNAIYOU4No6 As String = buf(33)
                    Dim GYOUNAIYOU5No6 As String = buf(42)
                    Dim GYOUNAIYOU6No6 As String = buf(51)

                    Dim GYOUNAIYOU1No7 As String = buf(07)
                    Dim GYOUNAIYOU2No7 As String = buf(16)
                    Dim GYOUNAIYOU3No7 As String = buf(25)
                    Dim GYOUNAIYOU4No7 As String = buf(34)
                    Dim GYOUNAIYOU5No7 As String = buf(43)
                    Dim GYOUNAIYOU6No7 As String = buf(52)

                    Dim GYOUNAIYOU1No8 As String = buf(08)
                    Dim GYOUNAIYOU2No8 As String = buf(17)
                    Dim GYOUNAIYOU3No8 As String = buf(26)
                    Dim GYOUNAIYOU4No8 As String = buf(35)
                    Dim GYOUNAIYOU5No8 As String = buf(44)
                    Dim GYOUNAIYOU6No8 As String = buf(53)

                    ' OUTCNT is raised before the resize, so it ends up as the index of the column
                    ' just filled. ReDim Preserve can change only the last dimension, so JISYFDW
                    ' must be Nothing or already have a first bound of 200. This method fills only
                    ' rows 0 to 6, 47 to 53 and 77 to 132 of the new column; the rest keep the
                    ' Nothing that ReDim gives them.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is parsed from the base value's text in the current culture and cut
                    ' to two digits; a year in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy") '年度
                    ' Val then the "00" format gives at least two digits: prefecture 1 becomes
                    ' "01", and a value of 100 or more keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")   '都道府県 
                    ' The insurer number is padded to at least three digits: 7 becomes "007" and
                    ' 42 becomes "042".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")  '保険者番号
                    ' Every record written by this method carries the same record ID, "11".
                    JISYFDW(3, OUTCNT) = "11"   'レコードID
                    ' This is the run date, not a date from the data, so records built on
                    ' different days differ here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '処理対象開始年月日
                    ' The insurer's DIV is looked up through Refer2 with the key values inserted
                    ' unquoted. Val turns the result into a number, so text that does not start
                    ' with digits gives 0, and the "0" format writes it without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    ' Eighty-four spaces fill this field.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)  '予備

                    ' The base label is read with no NULL check. When LenB reports less than 10,
                    ' spaces are appended to make up the difference, so a value for which LenB
                    ' gives 4 gets 6 spaces; a value of 10 or more is kept whole, never cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & New String(" ", 10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001"))
                    ' Each amount becomes a sign character, "0" for zero or more and "-" for
                    ' negatives, plus the absolute value as 12 digits. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". The format rounds off any
                    ' fraction, and a value above 12 digits comes out longer. Unlike the category
                    ' amounts, these are read with no NULL check.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so 1.25 is written as
                    ' 125000, that is "0000000125000"; a fraction left after scaling is rounded
                    ' off as above.
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))

                    ' Category labels take rows 48 to 53, right after the base label in row 47,
                    ' and are padded to 10 the same way.
                    JISYFDW(48, OUTCNT) = If(LenB(GYOUNAIYOU1S) < 10, GYOUNAIYOU1S & New String(" ", 10 - LenB(GYOUNAIYOU1S)), GYOUNAIYOU1S)
                    ' An amount from a missing category row or a NULL column is still "0" here and
                    ' in the other unscaled fields, and is written as zero.
                    JISYFDW(85, OUTCNT) = If(GYOUNAIYOU1No1 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(GYOUNAIYOU1No2 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(GYOUNAIYOU1No3 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(GYOUNAIYOU1No4 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(GYOUNAIYOU1No5 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No5)).ToString("000000000000"))
                    ' As in the base block, only the No6 amount (J0017) is scaled by 100000. The
                    ' string operand is converted to a number both for the sign test and for the
                    ' multiplication.
                    JISYFDW(90, OUTCNT) = If(GYOUNAIYOU1No6 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(GYOUNAIYOU1No7 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(GYOUNAIYOU1No8 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU1No8)).ToString("000000000000"))

                    ' Category n's label sits in row 47 + n and its eight amounts in rows 77 + 8n
                    ' to 84 + 8n, after the base block's 77 to 84. For example, t3_J0013 goes to
                    ' buf(21), then to GYOUNAIYOU3No3, then to row 76 + 24 + 3 = 103.
                    JISYFDW(49, OUTCNT) = If(LenB(GYOUNAIYOU2S) < 10, GYOUNAIYOU2S & New String(" ", 10 - LenB(GYOUNAIYOU2S)), GYOUNAIYOU2S)
                    JISYFDW(93, OUTCNT) = If(GYOUNAIYOU2No1 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(GYOUNAIYOU2No2 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(GYOUNAIYOU2No3 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(GYOUNAIYOU2No4 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(GYOUNAIYOU2No5 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(GYOUNAIYOU2No6 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No6 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(GYOUNAIYOU2No7 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No7)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(GYOUNAIYOU2No8 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU2No8)).ToString("000000000000"))

                    ' Category 3 fills row 50 for its label and rows 101 to 108 for its amounts,
                    ' in the order J0011 to J0015, J0017, J0018, J0019.
                    JISYFDW(50, OUTCNT) = If(LenB(GYOUNAIYOU3S) < 10, GYOUNAIYOU3S & New String(" ", 10 - LenB(GYOUNAIYOU3S)), GYOUNAIYOU3S)
                    JISYFDW(101, OUTCNT) = If(GYOUNAIYOU3No1 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No1)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(GYOUNAIYOU3No2 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(GYOUNAIYOU3No3 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(GYOUNAIYOU3No4 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No4)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(GYOUNAIYOU3No5 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No5)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(GYOUNAIYOU3No6 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No6 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(GYOUNAIYOU3No7 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No7)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(GYOUNAIYOU3No8 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU3No8)).ToString("000000000000"))

                    ' Category 4 fills row 51 and rows 109 to 116 with the same field order and
                    ' the same 13-character amount format.
                    JISYFDW(51, OUTCNT) = If(LenB(GYOUNAIYOU4S) < 10, GYOUNAIYOU4S & New String(" ", 10 - LenB(GYOUNAIYOU4S)), GYOUNAIYOU4S)
                    JISYFDW(109, OUTCNT) = If(GYOUNAIYOU4No1 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No1)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(GYOUNAIYOU4No2 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No2)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(GYOUNAIYOU4No3 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(GYOUNAIYOU4No4 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(GYOUNAIYOU4No5 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No5)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(GYOUNAIYOU4No6 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No6 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(GYOUNAIYOU4No7 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No7)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(GYOUNAIYOU4No8 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU4No8)).ToString("000000000000"))

                    ' Category 5 fills row 52 and rows 117 to 124; its No6 amount is scaled by
                    ' 100000 like the others.
                    JISYFDW(52, OUTCNT) = If(LenB(GYOUNAIYOU5S) < 10, GYOUNAIYOU5S & New String(" ", 10 - LenB(GYOUNAIYOU5S)), GYOUNAIYOU5S)
                    JISYFDW(117, OUTCNT) = If(GYOUNAIYOU5No1 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No1)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(GYOUNAIYOU5No2 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No2)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(GYOUNAIYOU5No3 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No3)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(GYOUNAIYOU5No4 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(GYOUNAIYOU5No5 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(GYOUNAIYOU5No6 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No6 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(GYOUNAIYOU5No7 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No7)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(GYOUNAIYOU5No8 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU5No8)).ToString("000000000000"))

                    ' Category 6, the DIV 59 row, fills row 53 and the last block, rows 125 to
                    ' 132.
                    JISYFDW(53, OUTCNT) = If(LenB(GYOUNAIYOU6S) < 10, GYOUNAIYOU6S & New String(" ", 10 - LenB(GYOUNAIYOU6S)), GYOUNAIYOU6S)
                    JISYFDW(125, OUTCNT) = If(GYOUNAIYOU6No1 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No1)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(GYOUNAIYOU6No2 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No2)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(GYOUNAIYOU6No3 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No3)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(GYOUNAIYOU6No4 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No4)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(GYOUNAIYOU6No5 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(GYOUNAIYOU6No6 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(GYOUNAIYOU6No7 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No7)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(GYOUNAIYOU6No8 >= 0, "0" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(GYOUNAIYOU6No8)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception, so the caller sees which step failed and gets no False.
            Throw New Exception("DJOY07016F11 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. Either reader may still be Nothing here, for example
            ' dbReader0 when there were no base rows or when the base query itself failed.
            If dbReader0 IsNot Nothing Then dbReader0.Dispose()
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Reached only when every base row has been appended without an exception.
        DJOY07016F11 = True
    End Function

    ''' <summary>
    ''' Parses the text as a 64-bit integer in the invariant culture and writes it back as plain
    ''' digits, so it can go unquoted into SQL. A leading sign and surrounding spaces are accepted:
    ''' " 013 " gives "13" and "-5" gives "-5". Empty or non-numeric text raises FormatException, a
    ''' value beyond the Long range raises OverflowException, and Nothing fails at Trim. Because
    ''' leading zeros are dropped, "007" becomes "7".
    ''' </summary>
    Private Shared Function ToNumericLiteral7(value As String) As String
        Return Long.Parse(value.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
