' Fills the JISY07WK work table with 傷病手当金 figures for one year and prefecture, driven by rows of
' JISY08F41. J060113更41 first sends a DELETE for JISY07WK. It then selects the qualifying
' JISY08F41 rows and builds one INSERT for each. Its numeric values combine the row's own DIV with
' its partner row DIV+18, taken from JISY08KF741 under KBN 7417, 7418 and 7419 and from JISY08F41
' itself. The year, prefecture and insurer come from the shared gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, so these must be set before the call.
Option Explicit On
Option Strict Off

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the insurer filter: 0 keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps
    ''' each insurer of the prefecture whose 保険者マスタ row has SEL = 1. Any other value matches neither
    ''' branch, so nothing is selected and the work table stays empty.
    ''' </summary>
    Public Function J060113更41(ByVal gikbn1 As Integer) As Boolean

        Dim drO As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the loop completes; because the Catch rethrows, a failure
        ' surfaces as an exception rather than as a False result.
        Dim flgSeigyo As Boolean = False
        Dim sql As String

        Dim sqlU As String

        '前処理
        db.ExecuteSql("Delete From JISY07WK")


        ' Aliases carry a tb1_ prefix, and the reader is indexed by those names when each insert
        ' is built.
        sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"                        '年度
        sql &= ",tb1.TUKI as tb1_TUKI"                          '月
        sql &= ",tb1.TCD as tb1_TCD"                            '都道府県
        sql &= ",tb1.HCD as tb1_HCD"                            '保険者
        sql &= ",tb1.DIV as tb1_DIV"                            '区分
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"                      '入力チェック
        sql &= ",tb1.J0001 as tb1_J0001"                        '行政区名
        sql &= ",tb1.J0002 as tb1_J0002"                        '表章名
        sql &= ",tb1.J0003 as tb1_J0003"                        '保険者名
        sql &= ",tb1.J0004 as tb1_J0004"                        'その他
        sql &= ",tb1.J0010 as tb1_J0010"                        '摘要
        sql &= ",tb1.J0017 as tb1_J0017"                        '国確定
        sql &= ",tb1.J0011 as tb1_J0011"                        '自己確定
        sql &= ",tb1.J0014 as tb1_J0014"                        '退職被扶養者分
        sql &= " from JISY08F41 as tb1"
        ' Keeps rows of the chosen year and prefecture with a non-empty 摘要, HCD in 300–887 and DIV
        ' in 1–18. A row also needs a non-zero J0011 in itself or in its partner row DIV+18 with
        ' the same year, prefecture and insurer. For example, DIV 5 with J0011 = 0 is kept only if
        ' DIV 23 has a non-zero J0011. With no partner, the subquery yields NULL, the comparison
        ' is not true, and the row is dropped.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                " and   " & gikbn1.ToString & " = 0)" & _
                " or ( (select SEL from 保険者マスタ where " & _
                " TCD = tb1.TCD " & _
                " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
                " and  tb1.J0010<>''" & _
                " and  tb1.HCD between 300 and 887 " & _
                " and  tb1.DIV between 01 and 18 " & _
                " and  (tb1.J0011<>0  or " & _
                " ( (select J0011 from JISY08F41 where " & _
                " NENDO = tb1.NENDO " & _
                " and  TCD = tb1.TCD " & _
                " and  HCD = tb1.HCD " & _
                " and  DIV = tb1.DIV+18) <>0)) "      '傷病手当金


        Try
            ' The reader stays open while each insert is sent, and it is disposed in Finally.
            drO = db.ExecuteSql2(sql)

            ' With no matching rows, no inserts are built, yet True is still returned with
            ' JISY07WK emptied.
            If drO.HasRows Then

                '都道府県単位集計用更新
                Do Until drO.Read = False


                    '都道府県データの挿入
                    sqlU = "insert into JISY07WK("
                    ' Columns and values pair up by position, 20 each. J0010 goes to J0040; the
                    ' 7417, 7418 and 7419 sums go to J0041, J0341 and J0641; J0017 goes to J0044;
                    ' zeros go to J0042, J0045, J0345 and J0645; and the combined J0011-J0014 goes
                    ' to J0041SORT.
                    sqlU &= "  NENDO"
                    sqlU &= " ,TUKI"
                    sqlU &= " ,TCD"
                    sqlU &= " ,HCD"
                    sqlU &= " ,DIV"
                    sqlU &= " ,CHKKEY"
                    sqlU &= " ,J0001"
                    sqlU &= " ,J0002"
                    sqlU &= " ,J0003"
                    sqlU &= " ,J0004"
                    sqlU &= " ,J0040"
                    sqlU &= " ,J0041"
                    sqlU &= " ,J0042"
                    sqlU &= " ,J0044"
                    sqlU &= " ,J0045"
                    sqlU &= " ,J0341"
                    sqlU &= " ,J0345"
                    sqlU &= " ,J0641"
                    sqlU &= " ,J0645"
                    sqlU &= " ,J0041SORT"
                    sqlU &= ")"
                    sqlU &= " values("
                    sqlU += " '" & drO("tb1_NENDO") & "'"
                    ' A NULL month is written as SQL null instead of a quoted empty string.
                    sqlU += "," & IIf(IsDBNull(drO("tb1_TUKI")), "null", "'" & drO("tb1_TUKI") & "'")

                    ' TCD and HCD go in unquoted, while DIV and the text fields are quoted, with
                    ' single quotes doubled so each value stays inside its literal.
                    sqlU &= "," & drO("tb1_TCD").ToString()
                    sqlU &= "," & drO("tb1_HCD").ToString()

                    sqlU += ",'" & drO("tb1_DIV") & "'"       '区分
                    sqlU += ",'" & drO("tb1_CHKKEY").ToString().Replace("'", "''") & "'"    '入力チェック
                    sqlU += ",'" & drO("tb1_J0001").ToString().Replace("'", "''") & "'"    '行政区名
                    sqlU += ",'" & drO("tb1_J0002").ToString().Replace("'", "''") & "'"    '表章名
                    sqlU += ",'" & drO("tb1_J0003").ToString().Replace("'", "''") & "'"    '保険者名
                    sqlU += ",'" & drO("tb1_J0004").ToString().Replace("'", "''") & "'"    'その他
                    ' The value after this one adds the 7417 figure for this DIV and for DIV+18.
                    ' In these conditions + binds tighter than &, so drO("tb1_DIV") + 18 is
                    ' computed first; for example, DIV 5 gives DIV = 23.
                    sqlU += ",'" & drO("tb1_J0010").ToString().Replace("'", "''") & "'"    '摘要

                    '傷病手当金決定件数　都道府県単位
                    sqlU &= "," & Refer2("JISY08KF741", "J0011-J0014", _
                                         "NENDO = '" & drO("tb1_NENDO") & "'" _
                                         & " And TCD = " & drO("tb1_TCD") _
                                         & " And HCD = " & drO("tb1_HCD") _
                                        & " And DIV = " & drO("tb1_DIV") _
                                        & " And KBN = '7417'", "") + _
                           Refer2("JISY08KF741", "J0011-J0014", _
                                         "NENDO = '" & drO("tb1_NENDO") & "'" _
                                         & " And TCD = " & drO("tb1_TCD") _
                                         & " And HCD = " & drO("tb1_HCD") _
                                        & " And DIV = " & drO("tb1_DIV") + 18 _
                                        & " And KBN = '7417'", "") + 0

                    sqlU &= ",0"                         '国確定(都道府県単位、HCD=0)'国
                    ' The + 0 is applied to J0017 before concatenation, and the result is written
                    ' inside quotes.
                    sqlU += ",'" & drO("tb1_J0017") + 0 & "'" '国確定(都道府県単位、HCD=0)'国

                    ' The 7418 and 7419 sums below repeat the same DIV and DIV+18 pattern, each
                    ' followed by a zero.
                    sqlU &= ",0"                         '国確定(都道府県単位、HCD=0)'国
                    '傷病手当金総被保険者期間延日数　都道府県単位
                    sqlU &= "," & Refer2("JISY08KF741", "J0011-J0014", _
                                        "NENDO = '" & drO("tb1_NENDO") & "'" _
                                        & " And TCD = " & drO("tb1_TCD") _
                                        & " And HCD = " & drO("tb1_HCD") _
                                        & " And DIV = " & drO("tb1_DIV") _
                                        & " And KBN = '7418'", "") + _
                          Refer2("JISY08KF741", "J0011-J0014", _
                                        "NENDO = '" & drO("tb1_NENDO") & "'" _
                                        & " And TCD = " & drO("tb1_TCD") _
                                        & " And HCD = " & drO("tb1_HCD") _
                                        & " And DIV = " & drO("tb1_DIV") + 18 _
                                        & " And KBN = '7418'", "") + 0
                    sqlU &= ",0"                         '国確定(都道府県単位、HCD=0)'国

                    '傷病手当金支給額　都道府県単位
                    sqlU &= "," & Refer2("JISY08KF741", "J0011-J0014", _
                                        "NENDO = '" & drO("tb1_NENDO") & "'" _
                                        & " And TCD = " & drO("tb1_TCD") _
                                        & " And HCD = " & drO("tb1_HCD") _
                                        & " And DIV = " & drO("tb1_DIV") _
                                        & " And KBN = '7419'", "") + _
                          Refer2("JISY08KF741", "J0011-J0014", _
                                        "NENDO = '" & drO("tb1_NENDO") & "'" _
                                        & " And TCD = " & drO("tb1_TCD") _
                                        & " And HCD = " & drO("tb1_HCD") _
                                        & " And DIV = " & drO("tb1_DIV") + 18 _
                                        & " And KBN = '7419'", "") + 0
                    sqlU &= ",0"                         '国確定(都道府県単位、HCD=0)'国

                    ' The arithmetic runs before the &, so one number is appended: the row's J0011
                    ' minus J0014, plus the J0011-J0014 that Refer2 gives for the DIV+18 row of
                    ' JISY08F41. For example, 10, 2 and 5 append ,13.
                    sqlU += "," & drO("tb1_J0011") - drO("tb1_J0014") + _
                               Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & drO("tb1_NENDO") & "'" _
                                      & " And TCD = " & drO("tb1_TCD") _
                                      & " And HCD = " & drO("tb1_HCD") _
                                      & " And DIV = " & drO("tb1_DIV") + 18, "") + 0
                    sqlU &= ");"
                    ' One insert is sent per source row; a failure here ends the loop and goes
                    ' through the Catch below.
                    db.ExecuteSql(sqlU)

                Loop


            End If

            flgSeigyo = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original is kept as the inner
            ' exception. The DELETE at the start lies outside Try, so its failure is not wrapped.
            Throw New Exception("J060113更41 " & ex.Message, ex)
        Finally
            ' drO is still Nothing when the query call threw before assigning it.
            If drO IsNot Nothing Then
                drO.Dispose()
            End If
        End Try
        Return flgSeigyo

    End Function

End Class
