' Runs one batch of consistency checks on insurers' monthly report rows and appends the results to
' the shared GETUERRW table. A single query reads the target month's row from GETUB0 (tb1). It
' attaches the insurer master's DIV (tb2) and the same insurer's previous-month row from GETUB0
' (tb3). For each row the method copies the previous-month figures into a local text array, works
' out the report type and the month conditions, and then writes one record. That record holds
' identifiers, a per-check error-code slot, the current value, the expected value and a match
' mark. The caller must set the filter globals and gopt1 before calling; OUTCNT and GETUERRW carry
' results across calls.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' GB1.1.3_22ﾁｪｯｸﾙｰﾁﾝ
    ''' 保険者:GETUB給付状況テーブル
    ''' </summary>
    Public Function CHKGB11_322(ByVal g選択 As Integer) As Boolean
        ' The reader is declared up front as Nothing so the Finally block can tell whether one was
        ' opened and not yet disposed.
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every selected column gets a tb1_/tb2_/tb3_ alias, and the loop reads columns only by
        ' these alias strings; renaming an alias here without changing the matching
        ' myReader("...") lookup makes that lookup throw at read time.
        strSQL = "SELECT "                              'SELECT文
        ' The tb1 columns are the target month's own figures: keys, the four insured-person counts
        ' G0B041 to G0B044, and the amount and count items that are compared with the previous
        ' month.
        strSQL += " tb1.NENDO As tb1_NENDO"             '年度
        strSQL += ", tb1.TUKI As tb1_TUKI"              '対象月
        strSQL += ", tb1.TCD As tb1_TCD"                '都道府県コード
        strSQL += ", tb1.HCD As tb1_HCD"                '保険者コード
        strSQL += ", tb1.G0B041 As tb1_G0B041"          '【被保険者数】（１）（前月）
        strSQL += ", tb1.G0B042 As tb1_G0B042"          '【被保険者数】（２）（当月）
        strSQL += ", tb1.G0B043 As tb1_G0B043"          '【被保険者数】（３）（計）
        strSQL += ", tb1.G0B044 As tb1_G0B044"          '【被保険者数】（４）（翌月）
        strSQL += ", tb1.G0B099 As tb1_G0B099"          '【居宅介護サービス費】（２）（当月）　支給額計
        strSQL += ", tb1.G0B105 As tb1_G0B105"          '【居宅介護サービス費】（４）（翌月）　支給額計
        strSQL += ", tb1.G0B111 As tb1_G0B111"          '【施設介護サービス費】（２）（当月）　支給額計
        strSQL += ", tb1.G0B174 As tb1_G0B174"          '【支給額】①　サービス費
        strSQL += ", tb1.G0B175 As tb1_G0B175"          '【支給額】②　高額サービス費
        strSQL += ", tb1.G0B186 As tb1_G0B186"          '【支給額】③　高額介護サービス費
        strSQL += ", tb1.G0B023 As tb1_G0B023"          '【支給額】④　特定入所者介護（介護予防）サービス費
        strSQL += ", tb1.G0B190 As tb1_G0B190"          '【支給額】⑤　高額介護（介護予防）サービス費
        strSQL += ", tb1.G0B030 As tb1_G0B030"          '【支給額】⑥　世帯合算による支給額
        strSQL += ", tb1.G0B207 As tb1_G0B207"          '【支給額】⑦　社会福祉法人等の軽減に係る支給額
        strSQL += ", tb1.G0B037 As tb1_G0B037"          '【支給額】⑧　高額医療合算介護（介護予防）サービス費
        strSQL += ", tb1.G0B039 As tb1_G0B039"          '【支給額】⑨　特定障害者等への支給
        strSQL += ", tb1.G0B071 As tb1_G0B071"          '【旧措置入所者の特例による額】介護サービス等に係るもの
        strSQL += ", tb1.G0B072 As tb1_G0B072"          '【旧措置入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
        strSQL += ", tb1.G0B073 As tb1_G0B073"          '【旧措置入所者の特例による額】高額介護サービス費に係るもの
        strSQL += ", tb1.G0B074 As tb1_G0B074"          '【旧措置入所者の特例による額】高額介護（介護予防）サービス費に係るもの
        strSQL += ", tb1.G0B075 As tb1_G0B075"          '【旧措置入所者の特例による額】高額医療合算介護（介護予防）サービス費に係るもの
        strSQL += ", tb1.G0B152 As tb1_G0B152"          '【非該当施設入所者の特例による額】介護サービス等に係るもの
        strSQL += ", tb1.G0B154 As tb1_G0B154"          '【非該当施設入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
        strSQL += ", tb1.G0B077 As tb1_G0B077"          '【３割支給該当者の特例による額】介護サービス等に係るもの
        strSQL += ", tb1.G0B078 As tb1_G0B078"          '【３割支給該当者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
        strSQL += ", tb1.G0B079 As tb1_G0B079"          '【３割支給該当者の特例による額】高額介護サービス費に係るもの
        strSQL += ", tb1.G0B080 As tb1_G0B080"          '【３割支給該当者の特例による額】高額介護（介護予防）サービス費に係るもの
        strSQL += ", tb1.G0B084 As tb1_G0B084"          '【介護サービス費用に係る医療費】【合計】件数
        strSQL += ", tb1.G0B085 As tb1_G0B085"          '【介護サービス費用に係る医療費】【合計】費用額
        strSQL += ", tb1.G0B091 As tb1_G0B091"          '【同一世帯の{非}対象者がいる世帯における居宅介護（介護予防）サービス計画】（２）（当月）　件数
        strSQL += ", tb1.G0B093 As tb1_G0B093"          '【同一世帯の{非}対象者がいる世帯における居宅介護（介護予防）サービス計画】（４）（翌月）　件数
        strSQL += ", tb1.G0B201 As tb1_G0B201"          '【審査決定件数】
        strSQL += ", tb1.G0B179 As tb1_G0B179"          '【支給額】保険給付費　計
        strSQL += ", tb1.G0B200 As tb1_G0B200"          '【支給額】地域支援事業費　審査決定額　計
        ' DIV comes through a LEFT JOIN, so it is DBNull when the insurer has no master row; slot
        ' 0 then keeps its default "0".
        strSQL += ", tb2.DIV As tb2_DIV"                '区分
        ' tb3 repeats the tb1 items except G0B041, G0B043 and G0B044, because only the previous
        ' month's G0B042 and the amount and count items take part in comparisons. All tb3 values
        ' are DBNull when no previous-month row exists.
        strSQL += ", tb3.G0B042 As tb3_G0B042"          '【被保険者数】（２）（当月）(前月)
        strSQL += ", tb3.G0B099 As tb3_G0B099"          '【居宅介護サービス費】（２）（当月）　支給額計(前月)
        strSQL += ", tb3.G0B105 As tb3_G0B105"          '【居宅介護サービス費】（４）（翌月）　支給額計(前月)
        strSQL += ", tb3.G0B111 As tb3_G0B111"          '【施設介護サービス費】（２）（当月）　支給額計(前月)
        strSQL += ", tb3.G0B174 As tb3_G0B174"          '【支給額】①　サービス費(前月)
        strSQL += ", tb3.G0B175 As tb3_G0B175"          '【支給額】②　高額サービス費(前月)
        strSQL += ", tb3.G0B186 As tb3_G0B186"          '【支給額】③　高額介護サービス費(前月)
        strSQL += ", tb3.G0B023 As tb3_G0B023"          '【支給額】④　特定入所者介護（介護予防）サービス費(前月)
        strSQL += ", tb3.G0B190 As tb3_G0B190"          '【支給額】⑤　高額介護（介護予防）サービス費(前月)
        strSQL += ", tb3.G0B030 As tb3_G0B030"          '【支給額】⑥　世帯合算による支給額(前月)
        strSQL += ", tb3.G0B207 As tb3_G0B207"          '【支給額】⑦　社会福祉法人等の軽減に係る支給額(前月)
        strSQL += ", tb3.G0B037 As tb3_G0B037"          '【支給額】⑧　高額医療合算介護（介護予防）サービス費(前月)
        strSQL += ", tb3.G0B039 As tb3_G0B039"          '【支給額】⑨　特定障害者等への支給(前月)
        strSQL += ", tb3.G0B071 As tb3_G0B071"          '【旧措置入所者の特例による額】介護サービス等に係るもの(前月)
        strSQL += ", tb3.G0B072 As tb3_G0B072"          '【旧措置入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの(前月)
        strSQL += ", tb3.G0B073 As tb3_G0B073"          '【旧措置入所者の特例による額】高額介護サービス費に係るもの(前月)
        strSQL += ", tb3.G0B074 As tb3_G0B074"          '【旧措置入所者の特例による額】高額介護（介護予防）サービス費に係るもの(前月)
        strSQL += ", tb3.G0B075 As tb3_G0B075"          '【旧措置入所者の特例による額】高額医療合算介護（介護予防）サービス費に係るもの(前月)
        strSQL += ", tb3.G0B152 As tb3_G0B152"          '【非該当施設入所者の特例による額】介護サービス等に係るもの(前月)
        strSQL += ", tb3.G0B154 As tb3_G0B154"          '【非該当施設入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの(前月)
        strSQL += ", tb3.G0B077 As tb3_G0B077"          '【３割支給該当者の特例による額】介護サービス等に係るもの(前月)
        strSQL += ", tb3.G0B078 As tb3_G0B078"          '【３割支給該当者の特例による額】特定入所者介護（介護予防）サービス費に係るもの(前月)
        strSQL += ", tb3.G0B079 As tb3_G0B079"          '【３割支給該当者の特例による額】高額介護サービス費に係るもの(前月)
        strSQL += ", tb3.G0B080 As tb3_G0B080"          '【３割支給該当者の特例による額】高額介護（介護予防）サービス費に係るもの(前月)
        strSQL += ", tb3.G0B084 As tb3_G0B084"          '【介護サービス費用に係る医療費】【合計】件数(前月)
        strSQL += ", tb3.G0B085 As tb3_G0B085"          '【介護サービス費用に係る医療費】【合計】費用額(前月)
        strSQL += ", tb3.G0B091 As tb3_G0B091"          '【同一世帯の{非}対象者がいる世帯における居宅介護（介護予防）サービス計画】（２）（当月）　件数(前月)
        strSQL += ", tb3.G0B093 As tb3_G0B093"          '【同一世帯の{非}対象者がいる世帯における居宅介護（介護予防）サービス計画】（４）（翌月）　件数(前月)
        strSQL += ", tb3.G0B201 As tb3_G0B201"          '【審査決定件数】(前月)
        strSQL += ", tb3.G0B179 As tb3_G0B179"          '【支給額】保険給付費　計(前月)
        strSQL += ", tb3.G0B200 As tb3_G0B200"          '【支給額】地域支援事業費　審査決定額　計(前月)
        ' tb1 drives the result; both joins are LEFT JOINs, so a target row is still returned when
        ' the master row or the previous month is missing.
        strSQL += " FROM GETUB0 As tb1 "                'FROM句
        strSQL += " LEFT JOIN 保険者マスタ As tb2"      '保険者マスタと結合
        strSQL += " ON(tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' The self-join finds the row exactly one month earlier with the same NENDO, TCD and HCD.
        ' Because NENDO must also match, a month whose predecessor is stored under another NENDO
        ' finds no tb3 row, and all its comparison values stay "0". Example: for a TUKI on the
        ' first day of month M, tb3.TUKI must equal the first day of M-1.
        strSQL += " LEFT JOIN GETUB0 As tb3"            '前月にGETUB0に結合
        strSQL += " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))" '年度、対象月TCD、月、-１ ヶ月
        ' NENDO and TUKI go in as quoted text and TCD and HCD unquoted, so the globals must
        ' already hold values in the form those columns accept. g選択 is written into the SQL as a
        ' literal: 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer whose master SEL is 1,
        ' and any other value matches no row. HCD is further limited to 300 through 887 inclusive.
        ' The scalar subquery on 保険者マスタ expects at most one master row per TCD and HCD.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb1.HCD between 300 AND 887 " 'WHERE句
        ' The return value starts False and becomes True only after the whole result is processed;
        ' any error is rethrown, so in practice callers receive True or an exception.
        CHKGB11_322 = False

        Try
            '接続文字列でDB接続
            myReader = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped: nothing is appended, OUTCNT is unchanged,
            ' and the method still returns True.
            If myReader.HasRows Then
                ' Each result row produces exactly one new record in GETUERRW, whether or not its
                ' checks pass.
                Do While myReader.Read

                    Dim w年度日付 As Date = myReader("tb1_NENDO")
                    ' w備考欄 has 63 text slots (indices 0 to 62). Slot 0 takes the master DIV, slot
                    ' 1 the previous month's G0B042, and slots 2 to 61 the previous month's
                    ' amounts and counts. All slots are reset to "0" for every row so that a value
                    ' missing from the previous month compares as zero instead of leaking from the
                    ' prior row.
                    Dim w備考欄(62) As String
                    Dim D0 As Decimal
                    Dim R0 As Integer
                    For R0 = 0 To 62    '合計値(62)までループ
                        w備考欄(R0) = "0"
                    Next

                    Dim w1 As Decimal
                    If myReader.HasRows = True Then
                        '備考欄(0)には区分を代入
                        If Not IsDBNull(myReader("tb2_DIV")) Then
                            w備考欄(0) = myReader("tb2_DIV")
                        End If
                        '備考欄(1)には被保険者数設定
                        If Not IsDBNull(myReader("tb3_G0B042")) Then
                            ' Slot 1 feeds both D0 (the expected current count) and the expected
                            ' 翌月 count; it stays "0" when there is no previous-month row.
                            w備考欄(1) = myReader("tb3_G0B042")
                        End If
                        '不一致用（２）（当月）②
                        If Not IsDBNull(myReader("tb3_G0B099")) Then
                            ' Previous-month values are copied only when not DBNull and are held
                            ' as text; the checks further down convert them back to numbers when
                            ' they multiply, format or compare them.
                            w備考欄(2) = myReader("tb3_G0B099")
                        End If
                        '不一致用（２）（当月）②
                        If Not IsDBNull(myReader("tb3_G0B099")) Then
                            w備考欄(3) = myReader("tb3_G0B099")
                        End If
                        '不一致用（４）（翌月）②
                        If Not IsDBNull(myReader("tb3_G0B105")) Then
                            w備考欄(4) = myReader("tb3_G0B105")
                        End If
                        '不一致用（４）（翌月）②
                        If Not IsDBNull(myReader("tb3_G0B105")) Then
                            w備考欄(5) = myReader("tb3_G0B105")
                        End If
                        '不一致用（２）（当月）②
                        If Not IsDBNull(myReader("tb3_G0B111")) Then
                            w備考欄(6) = myReader("tb3_G0B111")
                        End If
                        '不一致用（２）（当月）②
                        If Not IsDBNull(myReader("tb3_G0B111")) Then
                            w備考欄(7) = myReader("tb3_G0B111")
                        End If
                        '不一致用①
                        If Not IsDBNull(myReader("tb3_G0B174")) Then
                            ' The checks below read the previous month's G0B174 from slot 8, and
                            ' each later item sits two slots further on, ending with G0B200 in
                            ' slot 60.
                            w備考欄(8) = myReader("tb3_G0B174")
                        End If
                        '不一致用①
                        If Not IsDBNull(myReader("tb3_G0B174")) Then
                            w備考欄(9) = myReader("tb3_G0B174")
                        End If
                        '不一致用②
                        If Not IsDBNull(myReader("tb3_G0B175")) Then
                            w備考欄(10) = myReader("tb3_G0B175")
                        End If
                        '不一致用②
                        If Not IsDBNull(myReader("tb3_G0B175")) Then
                            w備考欄(11) = myReader("tb3_G0B175")
                        End If
                        '不一致用③
                        If Not IsDBNull(myReader("tb3_G0B186")) Then
                            w備考欄(12) = myReader("tb3_G0B186")
                        End If
                        '不一致用③
                        If Not IsDBNull(myReader("tb3_G0B186")) Then
                            w備考欄(13) = myReader("tb3_G0B186")
                        End If
                        '不一致用④
                        If Not IsDBNull(myReader("tb3_G0B023")) Then
                            w備考欄(14) = myReader("tb3_G0B023")
                        End If
                        '不一致用④
                        If Not IsDBNull(myReader("tb3_G0B023")) Then
                            w備考欄(15) = myReader("tb3_G0B023")
                        End If
                        '不一致用⑤
                        If Not IsDBNull(myReader("tb3_G0B190")) Then
                            w備考欄(16) = myReader("tb3_G0B190")
                        End If
                        '不一致用⑤
                        If Not IsDBNull(myReader("tb3_G0B190")) Then
                            w備考欄(17) = myReader("tb3_G0B190")
                        End If
                        '不一致用⑥
                        If Not IsDBNull(myReader("tb3_G0B030")) Then
                            w備考欄(18) = myReader("tb3_G0B030")
                        End If
                        '不一致用⑥
                        If Not IsDBNull(myReader("tb3_G0B030")) Then
                            w備考欄(19) = myReader("tb3_G0B030")
                        End If
                        '不一致用⑦
                        If Not IsDBNull(myReader("tb3_G0B207")) Then
                            w備考欄(20) = myReader("tb3_G0B207")
                        End If
                        '不一致用⑦
                        If Not IsDBNull(myReader("tb3_G0B207")) Then
                            w備考欄(21) = myReader("tb3_G0B207")
                        End If
                        '不一致用⑧
                        If Not IsDBNull(myReader("tb3_G0B037")) Then
                            w備考欄(22) = myReader("tb3_G0B037")
                        End If
                        '不一致用⑧
                        If Not IsDBNull(myReader("tb3_G0B037")) Then
                            w備考欄(23) = myReader("tb3_G0B037")
                        End If
                        '不一致用⑨
                        If Not IsDBNull(myReader("tb3_G0B039")) Then
                            w備考欄(24) = myReader("tb3_G0B039")
                        End If
                        '不一致用⑨
                        If Not IsDBNull(myReader("tb3_G0B039")) Then
                            w備考欄(25) = myReader("tb3_G0B039")
                        End If
                        '不一致用 旧措置入所者の特例による額】介護サービス等に係るもの
                        If Not IsDBNull(myReader("tb3_G0B071")) Then
                            w備考欄(26) = myReader("tb3_G0B071")
                        End If
                        '不一致用 旧措置入所者の特例による額】介護サービス等に係るもの
                        If Not IsDBNull(myReader("tb3_G0B071")) Then
                            w備考欄(27) = myReader("tb3_G0B071")
                        End If
                        '不一致用 旧措置入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B072")) Then
                            w備考欄(28) = myReader("tb3_G0B072")
                        End If
                        '不一致用 旧措置入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B072")) Then
                            w備考欄(29) = myReader("tb3_G0B072")
                        End If
                        '不一致用 旧措置入所者の特例による額】高額介護サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B073")) Then
                            w備考欄(30) = myReader("tb3_G0B073")
                        End If
                        '不一致用 旧措置入所者の特例による額】高額介護サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B073")) Then
                            w備考欄(31) = myReader("tb3_G0B073")
                        End If
                        '不一致用 旧措置入所者の特例による額】高額介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B074")) Then
                            w備考欄(32) = myReader("tb3_G0B074")
                        End If
                        '不一致用 旧措置入所者の特例による額】高額介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B074")) Then
                            w備考欄(33) = myReader("tb3_G0B074")
                        End If
                        '不一致用 旧措置入所者の特例による額】高額医療合算介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B075")) Then
                            w備考欄(34) = myReader("tb3_G0B075")
                        End If
                        '不一致用 旧措置入所者の特例による額】高額医療合算介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B075")) Then
                            w備考欄(35) = myReader("tb3_G0B075")
                        End If
                        '不一致用 非該当施設入所者の特例による額】介護サービス等に係るもの
                        If Not IsDBNull(myReader("tb3_G0B152")) Then
                            w備考欄(36) = myReader("tb3_G0B152")
                        End If
                        '不一致用 非該当施設入所者の特例による額】介護サービス等に係るもの
                        If Not IsDBNull(myReader("tb3_G0B152")) Then
                            w備考欄(37) = myReader("tb3_G0B152")
                        End If
                        '不一致用 非該当施設入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B154")) Then
                            w備考欄(38) = myReader("tb3_G0B154")
                        End If
                        '不一致用 非該当施設入所者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B154")) Then
                            w備考欄(39) = myReader("tb3_G0B154")
                        End If
                        '不一致用 ３割支給該当者の特例による額】介護サービス等に係るもの
                        If Not IsDBNull(myReader("tb3_G0B077")) Then
                            w備考欄(40) = myReader("tb3_G0B077")
                        End If
                        '不一致用 ３割支給該当者の特例による額】介護サービス等に係るもの
                        If Not IsDBNull(myReader("tb3_G0B077")) Then
                            w備考欄(41) = myReader("tb3_G0B077")
                        End If
                        '不一致用 ３割支給該当者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B078")) Then
                            w備考欄(42) = myReader("tb3_G0B078")
                        End If
                        '不一致用 ３割支給該当者の特例による額】特定入所者介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B078")) Then
                            w備考欄(43) = myReader("tb3_G0B078")
                        End If
                        '不一致用 ３割支給該当者の特例による額】高額介護サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B079")) Then
                            w備考欄(44) = myReader("tb3_G0B079")
                        End If
                        '不一致用 ３割支給該当者の特例による額】高額介護サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B079")) Then
                            w備考欄(45) = myReader("tb3_G0B079")
                        End If
                        '不一致用 ３割支給該当者の特例による額】高額介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B080")) Then
                            w備考欄(46) = myReader("tb3_G0B080")
                        End If
                        '不一致用 ３割支給該当者の特例による額】高額介護（介護予防）サービス費に係るもの
                        If Not IsDBNull(myReader("tb3_G0B080")) Then
                            w備考欄(47) = myReader("tb3_G0B080")
                        End If
                        '不一致用 介護サービス費用に係る医療費】【合計】件数
                        If Not IsDBNull(myReader("tb3_G0B084")) Then
                            w備考欄(48) = myReader("tb3_G0B084")
                        End If
                        '不一致用 介護サービス費用に係る医療費】【合計】件数
                        If Not IsDBNull(myReader("tb3_G0B084")) Then
                            w備考欄(49) = myReader("tb3_G0B084")
                        End If
                        '不一致用 介護サービス費用に係る医療費】【合計】費用額
                        If Not IsDBNull(myReader("tb3_G0B085")) Then
                            w備考欄(50) = myReader("tb3_G0B085")
                        End If
                        '不一致用 介護サービス費用に係る医療費】【合計】費用額
                        If Not IsDBNull(myReader("tb3_G0B085")) Then
                            w備考欄(51) = myReader("tb3_G0B085")
                        End If
                        '不一致用（２）（当月）　件数
                        If Not IsDBNull(myReader("tb3_G0B091")) Then
                            ' G0B091 and G0B093 are counts rather than amounts, but they are
                            ' stored and compared under the same rule as the amounts.
                            w備考欄(52) = myReader("tb3_G0B091")
                        End If
                        '不一致用（２）（当月）　件数
                        If Not IsDBNull(myReader("tb3_G0B091")) Then
                            w備考欄(53) = myReader("tb3_G0B091")
                        End If
                        '不一致用（４）（翌月）　件数
                        If Not IsDBNull(myReader("tb3_G0B093")) Then
                            w備考欄(54) = myReader("tb3_G0B093")
                        End If
                        '不一致用（４）（翌月）　件数
                        If Not IsDBNull(myReader("tb3_G0B093")) Then
                            w備考欄(55) = myReader("tb3_G0B093")
                        End If
                        '不一致用 【審査決定件数】
                        If Not IsDBNull(myReader("tb3_G0B201")) Then
                            ' The previous month's 審査決定件数 ends up in slot 56 for the last count
                            ' comparison.
                            w備考欄(56) = myReader("tb3_G0B201")
                        End If
                        '不一致用 【審査決定件数】
                        If Not IsDBNull(myReader("tb3_G0B201")) Then
                            w備考欄(57) = myReader("tb3_G0B201")
                        End If
                        '不一致用 支給額】保険給付費　計
                        If Not IsDBNull(myReader("tb3_G0B179")) Then
                            ' Slots 58 and 60 receive the previous month's 保険給付費 and 地域支援事業費
                            ' totals, which the final two checks compare against.
                            w備考欄(58) = myReader("tb3_G0B179")
                        End If
                        '不一致用 支給額】保険給付費　計
                        If Not IsDBNull(myReader("tb3_G0B179")) Then
                            w備考欄(59) = myReader("tb3_G0B179")
                        End If
                        '不一致用 支給額】地域支援事業費　審査決定額　計
                        If Not IsDBNull(myReader("tb3_G0B200")) Then
                            w備考欄(60) = myReader("tb3_G0B200")
                        End If
                        '不一致用 支給額】地域支援事業費　審査決定額　計
                        If Not IsDBNull(myReader("tb3_G0B200")) Then
                            w備考欄(61) = myReader("tb3_G0B200")
                        End If
                    End If


                    'チェックコード判定
                    Dim chk年度 As Decimal = IIf((DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(myReader("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyy"), 20, 21)
                    ' w年度 is the four-digit year of NENDO and w支給年度 the calendar year of TUKI;
                    ' w支給月 is TUKI's two-digit month. Every month condition below compares these
                    ' strings. Example: NENDO in year Y and TUKI in April of Y+1 give w年度 "Y",
                    ' w支給年度 "Y+1" and w支給月 "04".
                    Dim w年度 As String = DateTime.Parse(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim w支給年度 As String = DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyy")
                    ' The month is zero-padded, so the later text range test "04" <= w支給月 <= "05"
                    ' holds exactly for April and May.
                    Dim w支給月 As String = DateTime.Parse(myReader("tb1_TUKI")).ToString("MM")
                    w1 = Val(w備考欄(0))
                    ' D0 is the expected current-month G0B042. In April of the same calendar year
                    ' as NENDO it is just tb1.G0B044; in every other month it is the previous
                    ' month's G0B042 (slot 1) plus G0B044. Example: a previous G0B042 of 100 and a
                    ' G0B044 of -3 give D0 = 97, so a current G0B042 of 97 is marked "○".
                    D0 = If(w支給年度 = w年度 And w支給月 = "04", myReader("tb1_G0B044"), Val(w備考欄(1)) + myReader("tb1_G0B044"))

                    'エラーが発生したとき配列にエラー内容を記録する処理
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so records run along the
                    ' second index and the 401 item slots along the first. Existing records are
                    ' kept.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Layout of a record: items 0 to 5 identify the row. Check k then uses slot
                    ' 6+k for its error code, 90+k for the current value, 174+k for the expected
                    ' value and 258+k for the mark. A new check must keep this stride of 84.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd")  '年度
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd")   '対象月
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = myReader("tb1_TCD")                                           '都道府県コード
                    GETUERRW(3, OUTCNT) = myReader("tb1_HCD")                                           '保険者コード
                    ' Report type is 20 when TUKI falls in April or May and its calendar year
                    ' differs from NENDO's year, otherwise 21. chk年度 uses the same rule and picks
                    ' the label in slot 5. Example: NENDO in year Y and TUKI in May of Y+1 give 20
                    ' and "事業月報Ｂ表（前年）"; TUKI in May of Y gives 21.
                    GETUERRW(4, OUTCNT) = IIf((DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(myReader("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(myReader("tb1_TUKI")).ToString("yyyy"), 20, 21)
                    GETUERRW(5, OUTCNT) = IIf(chk年度 = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")
                    '総合判定
                    If ((Not (w年度 = w支給年度) And w支給月 = "05") Or myReader("tb1_G0B041") >= 0) Then
                        GETUERRW(6, OUTCNT) = ""
                    Else
                        GETUERRW(6, OUTCNT) = "EGB1156"                                                        'エラーコードGB1.1.3_38
                    End If
                    ' Values are displayed through Val(...).ToString("#,0"), which adds thousands
                    ' separators and drops decimals; 1234567 becomes "1,234,567".
                    GETUERRW(90, OUTCNT) = Val(myReader("tb1_G0B042")).ToString("#,0")                  '被保険者数（２）（当月）
                    ' The expected value is G0B041 negated, so a G0B041 of -5 displays as "5".
                    GETUERRW(174, OUTCNT) = Val((myReader("tb1_G0B041") * -1)).ToString("#,0")          '被保険者数（１）（前月）チェック
                    ' "○" when G0B042 is at least -G0B041. Otherwise the mark is "△" when gopt1 is
                    ' "0" or empty and "▲" for any other gopt1. Only the marks in slots 258 to 260
                    ' depend on gopt1.
                    GETUERRW(258, OUTCNT) = IIf(myReader("tb1_G0B042") >= myReader("tb1_G0B041") * -1, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))            '被保険者数（２）（当月）〇チェック

                    ' Check 1 records EGB1157 in every case except May of a calendar year other
                    ' than NENDO's, where its slot is left empty.
                    If (w年度 <> w支給年度 And w支給月 = "05") Then
                        GETUERRW(7, OUTCNT) = ""
                    Else
                        GETUERRW(7, OUTCNT) = "EGB1157"                                                       'エラーコードGB1.1.3_40
                    End If
                    GETUERRW(91, OUTCNT) = Val(myReader("tb1_G0B043")).ToString("#,0")                  '被保険者数（３）（計）
                    ' The expected total is G0B041 + G0B042: values of 10 and 3 show "13", and
                    ' slot 259 gets "○" only when G0B043 equals that sum exactly.
                    GETUERRW(175, OUTCNT) = Val(myReader("tb1_G0B041") + myReader("tb1_G0B042")).ToString("#,0")                                '被保険者数（１）（前月）+（２）（当月）
                    GETUERRW(259, OUTCNT) = IIf(myReader("tb1_G0B043") = myReader("tb1_G0B041") + myReader("tb1_G0B042"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))            '被保険者数（１）（前月）+（２）（当月）〇チェック

                    ' Check 2 is the reverse of check 1: EGB1158 is recorded only in May of a
                    ' calendar year other than NENDO's.
                    If (w年度 <> w支給年度 And w支給月 = "05") Then
                        GETUERRW(8, OUTCNT) = "EGB1158"          'エラーコードGB1.1.3_41
                    Else
                        GETUERRW(8, OUTCNT) = ""
                    End If
                    GETUERRW(92, OUTCNT) = Val(myReader("tb1_G0B042")).ToString("#,0")                    '被保険者数（２）（当月）
                    ' Checks 2 and 3 expect the constant zero, displayed as "0", and are marked
                    ' "○" only when the count itself is zero.
                    GETUERRW(176, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(260, OUTCNT) = IIf(myReader("tb1_G0B042") = 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))            '被保険者数（２）（当月）〇チェック

                    ' Checks 3 and 4 split the May-of-another-year case by the sign of G0B041:
                    ' below zero records EGB1159, zero or more records EGB1160. In every other
                    ' month both slots stay empty.
                    If ((w年度 <> w支給年度 And w支給月 = "05") And myReader("tb1_G0B041") < 0) Then
                        GETUERRW(9, OUTCNT) = "EGB1159" 'エラーコードGB1.1.3_42
                    Else
                        GETUERRW(9, OUTCNT) = ""
                    End If
                    GETUERRW(93, OUTCNT) = Val(myReader("tb1_G0B043")).ToString("#,0")                    '被保険者数（３）（計）
                    GETUERRW(177, OUTCNT) = 0.ToString("#,0")
                    ' From this check on, a mismatch is always marked "△", whatever gopt1 holds.
                    GETUERRW(261, OUTCNT) = IIf(myReader("tb1_G0B043") = 0, "○", "△")           '被保険者数（３）（計）〇チェック

                    If ((w年度 <> w支給年度 And w支給月 = "05") And myReader("tb1_G0B041") >= 0) Then
                        GETUERRW(10, OUTCNT) = "EGB1160"
                    Else
                        GETUERRW(10, OUTCNT) = ""
                    End If
                    GETUERRW(94, OUTCNT) = Val(myReader("tb1_G0B041")).ToString("#,0")                    '被保険者数（１）（前月）
                    GETUERRW(178, OUTCNT) = Val(myReader("tb1_G0B043")).ToString("#,0")             '被保険者数（３）（計）
                    GETUERRW(262, OUTCNT) = IIf(myReader("tb1_G0B041") = myReader("tb1_G0B043"), "○", "△")           '被保険者数（１）（前月）= 被保険者数（３）（計）〇チェック

                    ' Check 5 records EGB1161 in May of a calendar year other than NENDO's and
                    ' compares the 翌月 count with the previous month's count.
                    If (w年度 <> w支給年度 And w支給月 = "05") Then
                        GETUERRW(11, OUTCNT) = "EGB1161"
                    Else
                        GETUERRW(11, OUTCNT) = ""
                    End If
                    GETUERRW(95, OUTCNT) = Val(myReader("tb1_G0B044")).ToString("#,0")                  '被保険者数（４）（翌月）
                    ' The expected 翌月 count is the previous month's G0B042 negated; the
                    ' multiplication turns slot 1's text into a number. A previous value of 100
                    ' gives "-100", and "○" then needs G0B044 = -100. With no previous row the
                    ' expected value is 0.
                    GETUERRW(179, OUTCNT) = (w備考欄(1) * -1).ToString("#,0")                            '前月の被保険者数（２）（当月）×-1
                    GETUERRW(263, OUTCNT) = IIf(myReader("tb1_G0B044") = (w備考欄(1) * -1), "○", "△")           '被保険者数（４）（翌月）〇チェック

                    ' Checks 6 to 8 apply in April or May of a calendar year other than NENDO's.
                    ' They require the current 当月/翌月/施設 amount to equal the previous month's
                    ' exactly.
                    If ((w年度 <> w支給年度 And w支給月 >= "04" And w支給月 <= "05")) Then
                        GETUERRW(12, OUTCNT) = "EGB1162"
                    Else
                        GETUERRW(12, OUTCNT) = ""
                    End If
                    GETUERRW(96, OUTCNT) = Val(myReader("tb1_G0B099")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(w備考欄(2)).ToString("#,0")
                    ' The reader value is compared with the text in slot 2, which late binding
                    ' converts to a number first; with no previous row the comparison is against
                    ' 0.
                    GETUERRW(264, OUTCNT) = IIf(myReader("tb1_G0B099") = w備考欄(2), "○", "△")

                    If ((w年度 <> w支給年度 And w支給月 >= "04" And w支給月 <= "05")) Then
                        GETUERRW(13, OUTCNT) = "EGB1163"
                    Else
                        GETUERRW(13, OUTCNT) = ""
                    End If
                    GETUERRW(97, OUTCNT) = Val(myReader("tb1_G0B105")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(w備考欄(4)).ToString("#,0")
                    GETUERRW(265, OUTCNT) = IIf(myReader("tb1_G0B105") = w備考欄(4), "○", "△")

                    If ((w年度 <> w支給年度 And (w支給月 >= "04" And w支給月 <= "05"))) Then
                        GETUERRW(14, OUTCNT) = "EGB1164"
                    Else
                        GETUERRW(14, OUTCNT) = ""
                    End If
                    GETUERRW(98, OUTCNT) = Val(myReader("tb1_G0B111")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(w備考欄(6)).ToString("#,0")
                    GETUERRW(266, OUTCNT) = IIf(myReader("tb1_G0B111") = w備考欄(6), "○", "△")

                    ' From check 9 onward the code is recorded in every month except April of the
                    ' same calendar year as NENDO. The mark is "○" when the current amount is at
                    ' least the previous month's and "△" when it went down; for example, previous
                    ' 500 and current 480 give "△".
                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(15, OUTCNT) = ""
                    Else
                        GETUERRW(15, OUTCNT) = "EGB1165"
                    End If
                    GETUERRW(99, OUTCNT) = Val(myReader("tb1_G0B174")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(w備考欄(8)).ToString("#,0")
                    ' When no previous-month row exists, slot 8 is still "0", so any current
                    ' amount of zero or more is marked "○".
                    GETUERRW(267, OUTCNT) = IIf(myReader("tb1_G0B174") >= w備考欄(8), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(16, OUTCNT) = ""
                    Else
                        GETUERRW(16, OUTCNT) = "EGB1168"
                    End If
                    GETUERRW(100, OUTCNT) = Val(myReader("tb1_G0B175")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(w備考欄(10)).ToString("#,0")
                    GETUERRW(268, OUTCNT) = IIf(myReader("tb1_G0B175") >= w備考欄(10), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(17, OUTCNT) = ""
                    Else
                        GETUERRW(17, OUTCNT) = "EGB1169"
                    End If
                    GETUERRW(101, OUTCNT) = Val(myReader("tb1_G0B186")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(w備考欄(12)).ToString("#,0")
                    GETUERRW(269, OUTCNT) = IIf(myReader("tb1_G0B186") >= w備考欄(12), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(18, OUTCNT) = ""
                    Else
                        GETUERRW(18, OUTCNT) = "EGB1181"
                    End If
                    GETUERRW(102, OUTCNT) = Val(myReader("tb1_G0B023")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(w備考欄(14)).ToString("#,0")
                    GETUERRW(270, OUTCNT) = IIf(myReader("tb1_G0B023") >= w備考欄(14), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(19, OUTCNT) = ""
                    Else
                        GETUERRW(19, OUTCNT) = "EGB1183"
                    End If
                    GETUERRW(103, OUTCNT) = Val(myReader("tb1_G0B190")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(w備考欄(16)).ToString("#,0")
                    GETUERRW(271, OUTCNT) = IIf(myReader("tb1_G0B190") >= w備考欄(16), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(20, OUTCNT) = ""
                    Else
                        GETUERRW(20, OUTCNT) = "EGB1184"
                    End If
                    GETUERRW(104, OUTCNT) = Val(myReader("tb1_G0B030")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(w備考欄(18)).ToString("#,0")
                    GETUERRW(272, OUTCNT) = IIf(myReader("tb1_G0B030") >= w備考欄(18), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(21, OUTCNT) = ""
                    Else
                        GETUERRW(21, OUTCNT) = "EGB1192"
                    End If
                    GETUERRW(105, OUTCNT) = Val(myReader("tb1_G0B207")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(w備考欄(20)).ToString("#,0")
                    GETUERRW(273, OUTCNT) = IIf(myReader("tb1_G0B207") >= w備考欄(20), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(22, OUTCNT) = ""
                    Else
                        GETUERRW(22, OUTCNT) = "EGB1208"
                    End If
                    GETUERRW(106, OUTCNT) = Val(myReader("tb1_G0B037")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(w備考欄(22)).ToString("#,0")
                    GETUERRW(274, OUTCNT) = IIf(myReader("tb1_G0B037") >= w備考欄(22), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(23, OUTCNT) = ""
                    Else
                        GETUERRW(23, OUTCNT) = "EGB1209"
                    End If
                    GETUERRW(107, OUTCNT) = Val(myReader("tb1_G0B039")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(w備考欄(24)).ToString("#,0")
                    GETUERRW(275, OUTCNT) = IIf(myReader("tb1_G0B039") >= w備考欄(24), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(24, OUTCNT) = ""
                    Else
                        GETUERRW(24, OUTCNT) = "EGB1213"
                    End If
                    ' The 旧措置入所者 items G0B071 to G0B075 are compared in turn with slots 26, 28,
                    ' 30, 32 and 34 under the same at-least rule.
                    GETUERRW(108, OUTCNT) = Val(myReader("tb1_G0B071")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(w備考欄(26)).ToString("#,0")
                    GETUERRW(276, OUTCNT) = IIf(myReader("tb1_G0B071") >= w備考欄(26), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(25, OUTCNT) = ""
                    Else
                        GETUERRW(25, OUTCNT) = "EGB1214"
                    End If
                    GETUERRW(109, OUTCNT) = Val(myReader("tb1_G0B072")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(w備考欄(28)).ToString("#,0")
                    GETUERRW(277, OUTCNT) = IIf(myReader("tb1_G0B072") >= w備考欄(28), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(26, OUTCNT) = ""
                    Else
                        GETUERRW(26, OUTCNT) = "EGB1215"
                    End If
                    GETUERRW(110, OUTCNT) = Val(myReader("tb1_G0B073")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(w備考欄(30)).ToString("#,0")
                    GETUERRW(278, OUTCNT) = IIf(myReader("tb1_G0B073") >= w備考欄(30), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(27, OUTCNT) = ""
                    Else
                        GETUERRW(27, OUTCNT) = "EGB1216"
                    End If
                    GETUERRW(111, OUTCNT) = Val(myReader("tb1_G0B074")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(w備考欄(32)).ToString("#,0")
                    GETUERRW(279, OUTCNT) = IIf(myReader("tb1_G0B074") >= w備考欄(32), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(28, OUTCNT) = ""
                    Else
                        GETUERRW(28, OUTCNT) = "EGB1217"
                    End If
                    GETUERRW(112, OUTCNT) = Val(myReader("tb1_G0B075")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(w備考欄(34)).ToString("#,0")
                    GETUERRW(280, OUTCNT) = IIf(myReader("tb1_G0B075") >= w備考欄(34), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(29, OUTCNT) = ""
                    Else
                        GETUERRW(29, OUTCNT) = "EGB1219"
                    End If
                    ' The 非該当施設入所者 items G0B152 and G0B154 use slots 36 and 38.
                    GETUERRW(113, OUTCNT) = Val(myReader("tb1_G0B152")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(w備考欄(36)).ToString("#,0")
                    GETUERRW(281, OUTCNT) = IIf(myReader("tb1_G0B152") >= w備考欄(36), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(30, OUTCNT) = ""
                    Else
                        GETUERRW(30, OUTCNT) = "EGB1220"
                    End If
                    GETUERRW(114, OUTCNT) = Val(myReader("tb1_G0B154")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(w備考欄(38)).ToString("#,0")
                    GETUERRW(282, OUTCNT) = IIf(myReader("tb1_G0B154") >= w備考欄(38), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(31, OUTCNT) = ""
                    Else
                        GETUERRW(31, OUTCNT) = "EGB1221"
                    End If
                    ' The ３割支給該当者 items G0B077 to G0B080 use slots 40, 42, 44 and 46.
                    GETUERRW(115, OUTCNT) = Val(myReader("tb1_G0B077")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(w備考欄(40)).ToString("#,0")
                    GETUERRW(283, OUTCNT) = IIf(myReader("tb1_G0B077") >= w備考欄(40), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(32, OUTCNT) = ""
                    Else
                        GETUERRW(32, OUTCNT) = "EGB1222"
                    End If
                    GETUERRW(116, OUTCNT) = Val(myReader("tb1_G0B078")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(w備考欄(42)).ToString("#,0")
                    GETUERRW(284, OUTCNT) = IIf(myReader("tb1_G0B078") >= w備考欄(42), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(33, OUTCNT) = ""
                    Else
                        GETUERRW(33, OUTCNT) = "EGB1223"
                    End If
                    GETUERRW(117, OUTCNT) = Val(myReader("tb1_G0B079")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(w備考欄(44)).ToString("#,0")
                    GETUERRW(285, OUTCNT) = IIf(myReader("tb1_G0B079") >= w備考欄(44), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(34, OUTCNT) = ""
                    Else
                        GETUERRW(34, OUTCNT) = "EGB1224"
                    End If
                    GETUERRW(118, OUTCNT) = Val(myReader("tb1_G0B080")).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(w備考欄(46)).ToString("#,0")
                    GETUERRW(286, OUTCNT) = IIf(myReader("tb1_G0B080") >= w備考欄(46), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(35, OUTCNT) = ""
                    Else
                        GETUERRW(35, OUTCNT) = "EGB1232"
                    End If
                    ' The medical-cost count G0B084 and cost G0B085 are compared with slots 48 and
                    ' 50.
                    GETUERRW(119, OUTCNT) = Val(myReader("tb1_G0B084")).ToString("#,0")                '合計件数
                    GETUERRW(203, OUTCNT) = Val(w備考欄(48)).ToString("#,0")                              '合計件数
                    GETUERRW(287, OUTCNT) = IIf(myReader("tb1_G0B084") >= w備考欄(48), "○", "△")           '合計件数

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(36, OUTCNT) = ""
                    Else
                        GETUERRW(36, OUTCNT) = "EGB1233"
                    End If
                    GETUERRW(120, OUTCNT) = Val(myReader("tb1_G0B085")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(w備考欄(50)).ToString("#,0")
                    GETUERRW(288, OUTCNT) = IIf(myReader("tb1_G0B085") >= w備考欄(50), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(37, OUTCNT) = ""
                    Else
                        GETUERRW(37, OUTCNT) = "EGB1251"
                    End If
                    ' The same-household plan counts G0B091 and G0B093 are compared with slots 52
                    ' and 54.
                    GETUERRW(121, OUTCNT) = Val(myReader("tb1_G0B091")).ToString("#,0")
                    GETUERRW(205, OUTCNT) = Val(w備考欄(52)).ToString("#,0")
                    GETUERRW(289, OUTCNT) = IIf(myReader("tb1_G0B091") >= w備考欄(52), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(38, OUTCNT) = ""
                    Else
                        GETUERRW(38, OUTCNT) = "EGB1252"
                    End If
                    GETUERRW(122, OUTCNT) = Val(myReader("tb1_G0B093")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(w備考欄(54)).ToString("#,0")
                    GETUERRW(290, OUTCNT) = IIf(myReader("tb1_G0B093") >= w備考欄(54), "○", "△")

                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(39, OUTCNT) = ""
                    Else
                        GETUERRW(39, OUTCNT) = "EGB1254" 'エラーコードGB1.1.19
                    End If
                    ' 審査決定件数 is the last count compared with the previous month, using slot 56.
                    GETUERRW(123, OUTCNT) = Val(myReader("tb1_G0B201")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(w備考欄(56)).ToString("#,0")
                    GETUERRW(291, OUTCNT) = IIf(myReader("tb1_G0B201") >= w備考欄(56), "○", "△")

                    ' Check 34 (slot 40) records EGB1258 in every month without a condition. It
                    ' uses exact equality against D0 rather than an at-least test against a
                    ' previous-month slot.
                    GETUERRW(40, OUTCNT) = "EGB1258"
                    GETUERRW(124, OUTCNT) = Val(myReader("tb1_G0B042")).ToString("#,0")
                    ' D0 is already numeric; Val only passes it through so it is displayed in the
                    ' same "#,0" form as the other expected values.
                    GETUERRW(208, OUTCNT) = Val(D0).ToString("#,0")
                    GETUERRW(292, OUTCNT) = IIf(myReader("tb1_G0B042") = D0, "○", "△")

                    ' Checks 35 and 36 go back to the at-least rule for the totals G0B179 and
                    ' G0B200, compared with slots 58 and 60.
                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(41, OUTCNT) = ""
                    Else
                        GETUERRW(41, OUTCNT) = "EGB1263" 'エラーコードGB1.1.3_26
                    End If
                    GETUERRW(125, OUTCNT) = Val(myReader("tb1_G0B179")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(w備考欄(58)).ToString("#,0")
                    GETUERRW(293, OUTCNT) = IIf(myReader("tb1_G0B179") >= w備考欄(58), "○", "△")
                    If ((w年度 = w支給年度 And w支給月 = "04")) Then
                        GETUERRW(42, OUTCNT) = ""
                    Else
                        GETUERRW(42, OUTCNT) = "EGB1264" 'エラーコードGB1.1.3_27
                    End If
                    GETUERRW(126, OUTCNT) = Val(myReader("tb1_G0B200")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(w備考欄(60)).ToString("#,0")
                    GETUERRW(294, OUTCNT) = IIf(myReader("tb1_G0B200") >= w備考欄(60), "○", "△")
                Loop
            End If

            ' On the normal path the reader is disposed and set to Nothing, so the Finally block
            ' does not dispose it a second time.
            myReader.Dispose()
            myReader = Nothing

        Catch ex As Exception
            ' Any failure, such as an unknown alias or a conversion error on a row, is rethrown
            ' with the method name in front and the original exception as InnerException. Records
            ' already appended for earlier rows stay in GETUERRW, and OUTCNT may already have been
            ' advanced for the failing row.
            Throw New Exception("CHKGB11_322 " & ex.Message, ex)
        Finally
            'オブジェクトの破棄
            If myReader IsNot Nothing Then
                ' Only reached with a live reader on the error path, where the reader was left
                ' open when the exception interrupted the Try block.
                myReader.Dispose()
            End If
        End Try

        ' Set only once the whole result has been read and every record written without an
        ' exception.
        CHKGB11_322 = True
    End Function

End Class
