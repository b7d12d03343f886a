' Rebuilds carry-over figures in two stages that share the work table JISY07WK. J060114更21 empties
' JISY07WK, then inserts one work row for each qualifying JISY08F221 row of the year in gﾈﾝﾄﾞ and
' the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, summing each row with its DIV+30 counterpart. J060114更13 joins
' JISY07WK to the DIV 12 rows of JISY07011. It copies each work row into the JISY07011 columns
' whose two-digit suffix equals that work row's DIV, along with products against J0044. J060114更13
' only reads JISY07WK, so its rows come from a prior J060114更21 run with the same year, prefecture
' and gikbn1. Both methods pick insurers from gikbn1 the same way, and both rethrow any error with
' their own name in front.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '--------------------------------------------------------------------------------
    '   J060114更新共通集計処理('13)
    '--------------------------------------------------------------------------------
    Public Function J060114更13(gikbn1 As Integer) As Boolean

        ' Reads the joined rows through an OdbcDataReader and issues one UPDATE per row; the
        ' Finally block disposes the reader whether the loop ends normally or an UPDATE throws.
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String
        ' Stays False until the loop completes; since every failure is rethrown, a normal return
        ' always gives True.
        Dim ret As Boolean = False

        '医科,P------------------------------------------------------------------
        strsql = "select "
        ' PKSEQ is the only column the UPDATE's where clause uses; NENDO, TCD, HCD, DIV and CHKKEY
        ' are read so they can be written back unchanged.
        strsql = strsql & " tb1.PKSEQ as tb1_PKSEQ"
        strsql = strsql & ",tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.DIV as tb1_DIV"
        strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"
        strsql = strsql & ",tb1.J100101 as tb1_J100101"
        strsql = strsql & ",tb1.J100102 as tb1_J100102"
        strsql = strsql & ",tb1.J100103 as tb1_J100103"
        strsql = strsql & ",tb1.J100104 as tb1_J100104"
        strsql = strsql & ",tb1.J100105 as tb1_J100105"
        strsql = strsql & ",tb1.J100106 as tb1_J100106"
        strsql = strsql & ",tb1.J100107 as tb1_J100107"
        strsql = strsql & ",tb1.J100108 as tb1_J100108"
        strsql = strsql & ",tb1.J100109 as tb1_J100109"
        strsql = strsql & ",tb1.J100201 as tb1_J100201"
        strsql = strsql & ",tb1.J100202 as tb1_J100202"
        strsql = strsql & ",tb1.J100203 as tb1_J100203"
        strsql = strsql & ",tb1.J100204 as tb1_J100204"
        strsql = strsql & ",tb1.J100205 as tb1_J100205"
        strsql = strsql & ",tb1.J100206 as tb1_J100206"
        strsql = strsql & ",tb1.J100207 as tb1_J100207"
        strsql = strsql & ",tb1.J100208 as tb1_J100208"
        strsql = strsql & ",tb1.J100209 as tb1_J100209"
        strsql = strsql & ",tb1.J100301 as tb1_J100301"
        strsql = strsql & ",tb1.J100302 as tb1_J100302"
        strsql = strsql & ",tb1.J100303 as tb1_J100303"
        strsql = strsql & ",tb1.J100304 as tb1_J100304"
        strsql = strsql & ",tb1.J100305 as tb1_J100305"
        strsql = strsql & ",tb1.J100306 as tb1_J100306"
        strsql = strsql & ",tb1.J100307 as tb1_J100307"
        strsql = strsql & ",tb1.J100308 as tb1_J100308"
        strsql = strsql & ",tb1.J100309 as tb1_J100309"
        strsql = strsql & ",tb1.J100401 as tb1_J100401"
        strsql = strsql & ",tb1.J100402 as tb1_J100402"
        strsql = strsql & ",tb1.J100403 as tb1_J100403"
        strsql = strsql & ",tb1.J100404 as tb1_J100404"
        strsql = strsql & ",tb1.J100405 as tb1_J100405"
        strsql = strsql & ",tb1.J100406 as tb1_J100406"
        strsql = strsql & ",tb1.J100407 as tb1_J100407"
        strsql = strsql & ",tb1.J100408 as tb1_J100408"
        strsql = strsql & ",tb1.J100409 as tb1_J100409"
        strsql = strsql & ",tb1.J104001 as tb1_J104001"
        strsql = strsql & ",tb1.J104002 as tb1_J104002"
        strsql = strsql & ",tb1.J104003 as tb1_J104003"
        strsql = strsql & ",tb1.J104004 as tb1_J104004"
        strsql = strsql & ",tb1.J104005 as tb1_J104005"
        strsql = strsql & ",tb1.J104006 as tb1_J104006"
        strsql = strsql & ",tb1.J104007 as tb1_J104007"
        strsql = strsql & ",tb1.J104008 as tb1_J104008"
        strsql = strsql & ",tb1.J104009 as tb1_J104009"
        strsql = strsql & ",tb1.J104101 as tb1_J104101"
        strsql = strsql & ",tb1.J104102 as tb1_J104102"
        strsql = strsql & ",tb1.J104103 as tb1_J104103"
        strsql = strsql & ",tb1.J104104 as tb1_J104104"
        strsql = strsql & ",tb1.J104105 as tb1_J104105"
        strsql = strsql & ",tb1.J104106 as tb1_J104106"
        strsql = strsql & ",tb1.J104107 as tb1_J104107"
        strsql = strsql & ",tb1.J104108 as tb1_J104108"
        strsql = strsql & ",tb1.J104109 as tb1_J104109"
        strsql = strsql & ",tb1.J104401 as tb1_J104401"
        strsql = strsql & ",tb1.J104402 as tb1_J104402"
        strsql = strsql & ",tb1.J104403 as tb1_J104403"
        strsql = strsql & ",tb1.J104404 as tb1_J104404"
        strsql = strsql & ",tb1.J104405 as tb1_J104405"
        strsql = strsql & ",tb1.J104406 as tb1_J104406"
        strsql = strsql & ",tb1.J104407 as tb1_J104407"
        strsql = strsql & ",tb1.J104408 as tb1_J104408"
        strsql = strsql & ",tb1.J104409 as tb1_J104409"
        strsql = strsql & ",tb1.J104501 as tb1_J104501"
        strsql = strsql & ",tb1.J104502 as tb1_J104502"
        strsql = strsql & ",tb1.J104503 as tb1_J104503"
        strsql = strsql & ",tb1.J104504 as tb1_J104504"
        strsql = strsql & ",tb1.J104505 as tb1_J104505"
        strsql = strsql & ",tb1.J104506 as tb1_J104506"
        strsql = strsql & ",tb1.J104507 as tb1_J104507"
        strsql = strsql & ",tb1.J104508 as tb1_J104508"
        strsql = strsql & ",tb1.J104509 as tb1_J104509"
        strsql = strsql & ",tb1.J134101 as tb1_J134101"
        strsql = strsql & ",tb1.J134102 as tb1_J134102"
        strsql = strsql & ",tb1.J134103 as tb1_J134103"
        strsql = strsql & ",tb1.J134104 as tb1_J134104"
        strsql = strsql & ",tb1.J134105 as tb1_J134105"
        strsql = strsql & ",tb1.J134106 as tb1_J134106"
        strsql = strsql & ",tb1.J134107 as tb1_J134107"
        strsql = strsql & ",tb1.J134108 as tb1_J134108"
        strsql = strsql & ",tb1.J134109 as tb1_J134109"
        strsql = strsql & ",tb1.J134501 as tb1_J134501"
        strsql = strsql & ",tb1.J134502 as tb1_J134502"
        strsql = strsql & ",tb1.J134503 as tb1_J134503"
        strsql = strsql & ",tb1.J134504 as tb1_J134504"
        strsql = strsql & ",tb1.J134505 as tb1_J134505"
        strsql = strsql & ",tb1.J134506 as tb1_J134506"
        strsql = strsql & ",tb1.J134507 as tb1_J134507"
        strsql = strsql & ",tb1.J134508 as tb1_J134508"
        strsql = strsql & ",tb1.J134509 as tb1_J134509"
        strsql = strsql & ",tb1.J164101 as tb1_J164101"
        strsql = strsql & ",tb1.J164102 as tb1_J164102"
        strsql = strsql & ",tb1.J164103 as tb1_J164103"
        strsql = strsql & ",tb1.J164104 as tb1_J164104"
        strsql = strsql & ",tb1.J164105 as tb1_J164105"
        strsql = strsql & ",tb1.J164106 as tb1_J164106"
        strsql = strsql & ",tb1.J164107 as tb1_J164107"
        strsql = strsql & ",tb1.J164108 as tb1_J164108"
        strsql = strsql & ",tb1.J164109 as tb1_J164109"
        strsql = strsql & ",tb1.J164501 as tb1_J164501"
        strsql = strsql & ",tb1.J164502 as tb1_J164502"
        strsql = strsql & ",tb1.J164503 as tb1_J164503"
        strsql = strsql & ",tb1.J164504 as tb1_J164504"
        strsql = strsql & ",tb1.J164505 as tb1_J164505"
        strsql = strsql & ",tb1.J164506 as tb1_J164506"
        strsql = strsql & ",tb1.J164507 as tb1_J164507"
        strsql = strsql & ",tb1.J164508 as tb1_J164508"
        strsql = strsql & ",tb1.J164509 as tb1_J164509"
        ' The tb2 columns are the work-table values copied into tb1; tb2.DIV decides which
        ' suffixed tb1 column group receives them.
        strsql = strsql & ",tb2.DIV as tb2_DIV"
        strsql = strsql & ",tb2.J0001 as tb2_J0001"
        strsql = strsql & ",tb2.J0002 as tb2_J0002"
        strsql = strsql & ",tb2.J0003 as tb2_J0003"
        strsql = strsql & ",tb2.J0004 as tb2_J0004"
        strsql = strsql & ",tb2.J0040 as tb2_J0040"
        strsql = strsql & ",tb2.J0041 as tb2_J0041"
        strsql = strsql & ",tb2.J0044 as tb2_J0044"
        strsql = strsql & ",tb2.J0341 as tb2_J0341"
        strsql = strsql & ",tb2.J0641 as tb2_J0641"
        strsql = strsql & " from JISY07011 as tb1"
        ' The join pairs every DIV 12 row of tb1 with each work row for the same year, prefecture
        ' and insurer, so one tb1 row can appear several times, once per tb2.DIV.
        strsql = strsql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strsql = strsql & " "
        strsql = strsql & " where "
        ' The year is quoted as text, while the TCD and HCD values are placed in the SQL as bare
        ' numbers.
        strsql = strsql & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql = strsql & " and "
        strsql = strsql & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with 1 every insurer whose
        ' 保険者マスタ SEL is 1 matches; any other value makes both branches false and selects no rows.
        strsql = strsql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strsql = strsql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        strsql = strsql & " and "
        ' These repeat the ON clause conditions, so they do not narrow the result further.
        strsql = strsql & " tb1.NENDO = tb2.NENDO "
        strsql = strsql & " and "
        strsql = strsql & " tb1.TCD = tb2.TCD "
        strsql = strsql & " and "
        strsql = strsql & " tb1.HCD = tb2.HCD "
        strsql = strsql & " and "
        ' Only the DIV 12 rows of JISY07011 are updated; each joined work row fills a different
        ' suffix of the same record.
        strsql = strsql & " tb1.DIV = 12"  '医科
        strsql = strsql & " and "
        ' Keeps the suffix built from tb2.DIV within two digits, matching the 01 to 09 column
        ' names listed above.
        strsql = strsql & "tb2.DIV <= 9"  '延月繰越計
        Try
            dr = db.ExecuteSql2(strsql)

            ' An empty result skips the loop, and the method still returns True.
            If dr.HasRows Then

                Do Until dr.Read = False

                    Dim ss As String

                    ' dJ0041, dJ0341 and dJ0641 are taken as Decimal; dJ0044 goes through cm.Round
                    ' with arguments 4 and 0 and is the common factor for all three products
                    ' below.
                    Dim dJ0041 As Decimal = dr("tb2_J0041")
                    Dim dJ0044 = cm.Round(dr("tb2_J0044"), 4, 0)
                    Dim dJ0341 As Decimal = dr("tb2_J0341")
                    Dim dJ0641 As Decimal = dr("tb2_J0641")

                    ss = "UPDATE JISY07011 SET "
                    ' Writes the key columns back with the values just read from the same row, so
                    ' they keep their values.
                    ss += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    ss += ",TCD =  " & dr("tb1_TCD")
                    ss += ",HCD =  " & dr("tb1_HCD")
                    ss += ",DIV =  " & dr("tb1_DIV")
                    ss += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"

                    ' Example: a work row with DIV 3 gives "03", so J1001 becomes J100103 and
                    ' J1045 becomes J104503; every column in this SET list takes the same suffix.
                    Dim wdiv = CInt(dr("tb2_DIV"))
                    ' Text values have single quotes doubled so they stay inside the SQL string
                    ' literal.
                    ss += ",J1001" & wdiv.ToString("d2") & "='" & dr("tb2_J0001").ToString().Replace("'", "''") & "'"
                    ss += ",J1002" & wdiv.ToString("d2") & "='" & dr("tb2_J0002").ToString().Replace("'", "''") & "'"
                    ss += ",J1003" & wdiv.ToString("d2") & "='" & dr("tb2_J0003").ToString().Replace("'", "''") & "'"
                    ss += ",J1004" & wdiv.ToString("d2") & "='" & dr("tb2_J0004").ToString().Replace("'", "''") & "'"
                    ss += ",J1040" & wdiv.ToString("d2") & "='" & dr("tb2_J0040").ToString().Replace("'", "''") & "'"
                    ss += ",J1041" & wdiv.ToString("d2") & "=" & dJ0041
                    ss += ",J1044" & wdiv.ToString("d2") & "=" & dJ0044
                    ' Example: dJ0041 = 1200 and dJ0044 = 0.25 give 300, which is passed to
                    ' cm.Round with 0 and 1 before being written; J1345 and J1645 use the same
                    ' steps with dJ0341 and dJ0641.
                    ss += ",J1045" & wdiv.ToString("d2") & "=" & cm.Round(dJ0041 * dJ0044, 0, 1)
                    ss += ",J1341" & wdiv.ToString("d2") & "=" & dJ0341
                    ss += ",J1345" & wdiv.ToString("d2") & "=" & cm.Round(dJ0341 * dJ0044, 0, 1)
                    ss += ",J1641" & wdiv.ToString("d2") & "=" & dJ0641
                    ss += ",J1645" & wdiv.ToString("d2") & "=" & cm.Round(dJ0641 * dJ0044, 0, 1)

                    ' Targets exactly the tb1 row read, through its PKSEQ.
                    ss += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs right away, while the reader is still open on the select.
                    db.ExecuteSql(ss)

                Loop

            End If

            ret = True
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as the inner
            ' one.
            Throw New Exception("J060114更13 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function
    '--------------------------------------------------------------------------------
    '   J060114更新共通集計処理('21)
    '   繰越累計データ作成localDBから取得。
    '
    '   日付       2021/02/24
    '   修正No.　　2008F-001
    '   修正内容   年度更新時に、実績は繰越残に統合するように改造。
    '--------------------------------------------------------------------------------
    Public Function J060114更21(gikbn1 As Integer) As Boolean

        ' Reads qualifying JISY08F221 rows and inserts one JISY07WK row per source row; the
        ' Finally block disposes the reader.
        Dim dr As OdbcDataReader = Nothing
        Dim strsql As String
        Dim ret As Boolean = False


        '送信年月分を最初に全削除する
        db.ExecuteSql("Delete From JISY07WK")

        ' JISY07WK has just been emptied completely, whatever the year or prefecture, so after
        ' this method it holds only the rows inserted below.
        strsql = "select "
        strsql = strsql & " tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.DIV as tb1_DIV"
        strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"
        strsql = strsql & ",tb1.J0001 as tb1_J0001"
        strsql = strsql & ",tb1.J0002 as tb1_J0002"
        strsql = strsql & ",tb1.J0003 as tb1_J0003"
        strsql = strsql & ",tb1.J0004 as tb1_J0004"
        strsql = strsql & ",tb1.J0010 as tb1_J0010"
        strsql = strsql & ",tb1.J0017 as tb1_J0017"
        strsql = strsql & ",tb1.J0011 as tb1_J0011"
        strsql = strsql & ",tb1.J0014 as tb1_J0014"
        strsql = strsql & " from JISY08F221 as tb1"
        ' The year, prefecture and gikbn1 filters match the ones in J060114更13, so that method
        ' finds these rows when called with the same values.
        strsql = strsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql = strsql & " and "
        strsql = strsql & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 = 0 picks only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 picks insurers whose SEL is 1, and any other value
        ' selects nothing.
        strsql = strsql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strsql = strsql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        strsql = strsql & "  and  "
        ' Rows with an empty J0010 are skipped; J0010 becomes the work row's J0040.
        strsql = strsql & "tb1.J0010<>''"
        strsql = strsql & "  and  "
        ' Restricts the insurer numbers to 300 through 887 inclusive.
        strsql = strsql & "tb1.HCD between 300 and 887"    '2008F-001
        strsql = strsql & "  and  "
        ' Only DIV 1 to 30 rows are read; the matching row at DIV+30 (31 to 60) is only looked up,
        ' never inserted on its own.
        strsql = strsql & "tb1.DIV between 01 and 30"
        strsql = strsql & "  and  ("
        ' Example: a DIV 7 row with J0011 = 0 is still kept when its DIV 37 row has a nonzero
        ' J0011; it is dropped only when both are zero.
        strsql = strsql & "tb1.J0011<>0  or  "
        strsql = strsql & "( (select J0011 from JISY08F221 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) " 'N-013
        Try
            dr = db.ExecuteSql2(strsql)

            If dr.HasRows Then

                Do Until dr.Read = False

                    Dim ss As String

                    ' Every column is given a value; J0042, J0045, J0341, J0345, J0641 and J0645
                    ' are written as 0.
                    ss = "insert into JISY07WK("

                    ss += "  NENDO"
                    ss += " ,TUKI"
                    ss += " ,TCD"
                    ss += " ,HCD"
                    ss += " ,DIV"
                    ss += " ,CHKKEY"
                    ss += " ,J0001"
                    ss += " ,J0002"
                    ss += " ,J0003"
                    ss += " ,J0004"
                    ss += " ,J0040"
                    ss += " ,J0041"
                    ss += " ,J0042"
                    ss += " ,J0044"
                    ss += " ,J0045"
                    ss += " ,J0341"
                    ss += " ,J0345"
                    ss += " ,J0641"
                    ss += " ,J0645"
                    ss += " ,J0041SORT"

                    ss += ")"
                    ss += " values("
                    ss += " '" & dr("tb1_NENDO") & "'"
                    ' A missing TUKI is stored as SQL null rather than as a quoted empty value.
                    ss += "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI") & "'")
                    ss += "," & dr("tb1_TCD").ToString
                    ss += "," & dr("tb1_HCD").ToString
                    ' DIV is sent as a quoted literal, while TCD and HCD are sent unquoted.
                    ss += ",'" & dr("tb1_DIV") & "'"
                    ss += ",'" & dr("tb1_CHKKEY") & "'"

                    ss += ",'" & dr("tb1_J0001") & "'"
                    ss += ",'" & dr("tb1_J0002") & "'"
                    ss += ",'" & dr("tb1_J0003") & "'"
                    ss += ",'" & dr("tb1_J0004") & "'"

                    ss += ",'" & dr("tb1_J0010") & "'"


                    ' J0041 adds the JISY08KF721 "J0011-J0014" results, filtered by KBN '721A',
                    ' for this DIV and for DIV+30; for example, 100 for DIV 5 and 20 for DIV 35
                    ' give 120.
                    ss += "," & CDec(Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") & " And KBN = '721A'", "") +
                                Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & (dr("tb1_DIV") + 30) & " And KBN = '721A'", "") + 0) 'H2804 県分追加対応
                    ' J0042 is always 0.
                    ss += ",0"

                    ' J0017 becomes J0044, the factor J060114更13 multiplies by.
                    ss += ",'" & dr("tb1_J0017") + 0 & "'"
                    ss += ",0"        'J0045
                    ' J0341 and J0641 are 0 here, so J060114更13 writes 0 into the J1341, J1345,
                    ' J1641 and J1645 columns for rows coming from this method.
                    ss += ",0"     'J0341
                    ss += ",0"        'J0345
                    ss += ",0"  'J0641
                    ss += ",0"           'J0645

                    ' J0041SORT is this row's J0011 minus J0014 plus the JISY08F221 "J0011-J0014"
                    ' result for DIV+30, with no KBN filter; for example, 800 − 300 + 150 gives
                    ' 650.
                    ss += "," & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & (dr("tb1_DIV") + 30), "") + 0)
                    ss += ");"


                    ' Each insert runs immediately, one per source row, while the reader is still
                    ' open.
                    db.ExecuteSql(ss)

                Loop

            End If

            ret = True
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as the inner
            ' one.
            Throw New Exception("J060114更21 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Because every failure is rethrown, a normal return always gives True.
        Return ret
    End Function

End Class
