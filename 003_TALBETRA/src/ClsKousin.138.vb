' These two steps of an update run share the global fiscal-year, prefecture and insurer values and
' the db helper, and both narrow their rows with the same gikbn1 switch. J06006更11 empties the
' work table JISY07WK, reads qualifying rows of JISY08F11B and writes one work row for each. Each
' work row combines a row's amounts with those of the row whose DIV is 30 higher. J06006更12 resets
' the J100xxx and J104xxx columns of each JISY07001B row in the same scope, issuing one UPDATE per
' row keyed by PKSEQ. Both issue their writes row by row while their data reader is still being
' read, and both rethrow any failure in their Try block prefixed with the method name.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsKousin
    '保険者情報
    '------------------------------------------------------------------------------
    '　処 理 名　：J06006更１１
    '　機能概略　：訂正出力条件チェック実行APIコール時にエラーとならないように許容されていない訂正出力条件（訂正前情報でない）であるデータを削除する。
    '　引　　数　：
    '　戻 り 値　：
    '　備　　考　：
    '------------------------------------------------------------------------------
    Function J06006更11(ByVal gikbn1 As Integer) As Boolean
        'DBアクセス用変数定義
        Dim dr As OdbcDataReader = Nothing

        ' strSQL holds the one SELECT for the whole call, while strSQL2 is rebuilt from scratch
        ' for every row read.
        Dim strSQL As String
        Dim strSQL2 As String

        ' The result starts as False and becomes True only after every row is inserted; errors
        ' inside the Try are rethrown, so callers see either True or an exception. The delete
        ' below runs outside the Try, so a failure there propagates unwrapped. It runs first so
        ' that a second call does not leave earlier work rows beside the new ones.
        J06006更11 = False

        '中間データのクリア
        db.ExecuteSql("Delete From JISY07WK")

        'データ取得SQL（介護保険レセプトデータテーブル）生成
        strSQL = "select "
        ' Every column is aliased with a tb1_ prefix, and the reader below fetches values by these
        ' alias names, so renaming an alias means changing the matching dr(...) lookup too.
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
        strSQL = strSQL & " from JISY08F11B as tb1"

        '条件指定
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' NENDO is compared as quoted text, while TCD and HCD are compared as unquoted numbers.
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 is pasted in as a literal, so each branch turns into a constant test. With gikbn1
        ' = 0, "0 = 0" enables only the single-insurer branch. With 1, only the master-selected
        ' branch applies. Any other value disables both, so no rows are read, nothing is inserted
        ' and the method still returns True.
        strSQL = strSQL & " and   " & gikbn1.ToString() & " = 0)"
        ' The scalar subquery reads SEL from 保険者マスタ for the row's own TCD and HCD. When no master
        ' row exists it yields null, which is not equal to 1, so that insurer is left out.
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        strSQL = strSQL & " and   " & gikbn1.ToString() & "= 1))"
        ' Rows need a non-empty J0010, the value copied into the work row further down.
        strSQL = strSQL & " and  tb1.J0010<>''"
        ' 001 is just the number 1, and both ranges are inclusive. DIV 1 to 30 are the base rows,
        ' and the row at DIV + 30 is treated as their partner.
        strSQL = strSQL & " and  tb1.HCD between 001 and 299"
        strSQL = strSQL & " and  tb1.DIV between 01 and 30"
        strSQL = strSQL & " and  (tb1.J0011<>0 "
        ' A base row is kept when its own J0011 is nonzero or its partner's J0011 is nonzero. For
        ' example, a DIV 5 row with J0011 = 0 is kept if the DIV 35 row holds 1200. A missing
        ' partner makes the subquery null, so then only the row's own J0011 decides.
        strSQL = strSQL & " or  ( (select J0011 from JISY08F11B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "
        Try
            ' An empty result skips the loop entirely and still ends in True, with JISY07WK left
            ' empty.
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows = True Then

                ' The loop runs once per row and stops when Read returns False.
                Do Until (dr.Read() <> True)

                    '中間データに出力（挿入）
                    strSQL2 = "insert into JISY07WK("
                    ' Values are matched to this column list by position, not by name. The J0010
                    ' value lands in J0040, the computed amount in J0041, a zero in J0042, J0017
                    ' in J0044 and a zero in J0045.
                    strSQL2 = strSQL2 & "  NENDO"
                    strSQL2 = strSQL2 & " ,TUKI"
                    strSQL2 = strSQL2 & " ,TCD"
                    strSQL2 = strSQL2 & " ,HCD"
                    strSQL2 = strSQL2 & " ,DIV"
                    strSQL2 = strSQL2 & " ,CHKKEY"
                    strSQL2 = strSQL2 & " ,J0001"
                    strSQL2 = strSQL2 & " ,J0002"
                    strSQL2 = strSQL2 & " ,J0003"
                    strSQL2 = strSQL2 & " ,J0004"
                    strSQL2 = strSQL2 & " ,J0040"
                    strSQL2 = strSQL2 & " ,J0041"
                    strSQL2 = strSQL2 & " ,J0042"
                    strSQL2 = strSQL2 & " ,J0044"
                    strSQL2 = strSQL2 & " ,J0045"
                    strSQL2 = strSQL2 & ")"
                    strSQL2 = strSQL2 & " values("
                    ' Text values are wrapped in single quotes, with any embedded quote doubled,
                    ' so a value containing a quote stays one SQL literal.
                    strSQL2 += " '" + Replace(dr("tb1_NENDO").ToString(), "'", "''") + "'" '年度
                    ' Of the text columns, only TUKI turns DBNull into SQL null. For the others,
                    ' DBNull.ToString gives an empty string, so they are written as ''.
                    strSQL2 += "," + IIf(IsDBNull(dr("tb1_TUKI")) = True, "null", "'" & Replace(dr("tb1_TUKI").ToString(), "'", "''") & "'") '月
                    ' TCD, HCD and DIV are appended unquoted as numbers.
                    strSQL2 = strSQL2 & "," & dr("tb1_TCD").ToString  '都道府県番号
                    strSQL2 = strSQL2 & "," & dr("tb1_HCD").ToString  '保険者番号
                    strSQL2 = strSQL2 & "," & dr("tb1_DIV").ToString 'データ区分
                    strSQL2 += ",'" + Replace(dr("tb1_CHKKEY").ToString(), "'", "''") + "'" '審査・支払用キー項目
                    strSQL2 += ",'" + Replace(dr("tb1_J0001").ToString(), "'", "''") + "'" '現在未使用
                    strSQL2 += ",'" + Replace(dr("tb1_J0002").ToString(), "'", "''") + "'" '請求区分コード
                    strSQL2 += ",'" + Replace(dr("tb1_J0003").ToString(), "'", "''") + "'" '内部管理番号
                    strSQL2 += ",'" + Replace(dr("tb1_J0004").ToString(), "'", "''") + "'" '診療年月
                    strSQL2 += ",'" + Replace(dr("tb1_J0010").ToString(), "'", "''") + "'" '整理番号
                    ' With Option Strict Off this is late-bound arithmetic on the reader values.
                    ' Because + binds tighter than &, DIV + 30 is added numerically before it is
                    ' joined into the Refer2 condition, so DIV 5 yields "DIV = 35". Refer2
                    ' evaluates J0011-J0014 on that partner row. Example: J0011 10000, J0014 2000
                    ' and a partner difference of 500 give 10000 - 2000 + 500 = 8500.
                    strSQL2 = strSQL2 & "," & (dr("tb1_J0011") - dr("tb1_J0014") _
                                        + Refer2("JISY08F11B", "J0011-J0014", "NENDO = '" & Replace(dr("tb1_NENDO").ToString(), "'", "''") & "' And TCD = " _
                                                                    & dr("tb1_TCD") _
                                                                    & " And HCD = " _
                                                                    & dr("tb1_HCD") _
                                                                    & " And DIV = " _
                                                                    & dr("tb1_DIV") + 30, "")).ToString '請求額(訂正後)
                    ' This literal zero fills the J0042 position.
                    strSQL2 = strSQL2 & ",0"
                    ' J0017 is written unquoted into the J0044 position.
                    strSQL2 = strSQL2 & "," & dr("tb1_J0017").ToString '訂正前請求額
                    strSQL2 = strSQL2 & ",0"
                    ' Each statement ends with a semicolon and inserts exactly one work row per
                    ' row read.
                    strSQL2 = strSQL2 & ");"

                    '中間データへの追加を実行
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ' This line is reached only when the loop has finished without an exception.
            J06006更11 = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name so the failing step can be identified.
            Throw New Exception("J06006更11 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both the success and the error path. The Nothing check
            ' covers ExecuteSql2 failing before dr was assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function
    '------------------------------------------------------------------------------
    '　処 理 名　：J06006更１2
    '　機能概略　：訂正したレコードのデータクリア
    '　引　　数　：
    '　戻 り 値　：True=正常終了
    '　備　　考　：
    '------------------------------------------------------------------------------
    Function J06006更12(ByVal gikbn1 As Integer) As Boolean
        ' drW stays open for the whole loop while the per-row UPDATEs are executed.
        Dim drW As OdbcDataReader = Nothing
        Dim strSQL As String
        ' As in J06006更11, the method ends in either True or a rethrown exception.
        J06006更12 = False

        'データ取得SQL（総括表）生成
        strSQL = "select "
        ' PKSEQ is the only value the UPDATE below reads from each row; it identifies the row to
        ' reset.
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
        ' The rows come from JISY07001B, and the UPDATE writes back to that same table.
        strSQL = strSQL & " from JISY07001B as tb1"

        '条件指定
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The scope filter matches J06006更11, but there are no J0010, HCD, DIV or amount
        ' conditions. Every row of the chosen insurer, or of every master-selected insurer, is
        ' reset.
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        strSQL = strSQL & " and   " & gikbn1.ToString() & " = 0)"
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        ' A gikbn1 other than 0 or 1 selects no rows, so nothing is reset and the method returns
        ' True.
        strSQL = strSQL & " and   " & gikbn1.ToString() & "= 1)) "
        Try
            drW = db.ExecuteSql2(strSQL)
            If drW.HasRows = True Then

                ' Each row read produces one UPDATE statement, built and executed before the next
                ' Read.
                Do Until (drW.Read() <> True)

                    '訂正更新（訂正を行った項目をクリアすることにより再訂正を可能にする）
                    strSQL = "UPDATE JISY07001B SET "
                    ' strSQL is overwritten safely here because the SELECT was already executed.
                    ' Five groups of 15 columns (J1001xx to J1004xx and J1040xx, suffixes 01 to
                    ' 15) are blanked to empty strings.
                    strSQL = strSQL & " J100101 = ''"
                    strSQL = strSQL & ",J100102 = ''"
                    strSQL = strSQL & ",J100103 = ''"
                    strSQL = strSQL & ",J100104 = ''"
                    strSQL = strSQL & ",J100105 = ''"
                    strSQL = strSQL & ",J100106 = ''"
                    strSQL = strSQL & ",J100107 = ''"
                    strSQL = strSQL & ",J100108 = ''"
                    strSQL = strSQL & ",J100109 = ''"
                    strSQL = strSQL & ",J100110 = ''"
                    strSQL = strSQL & ",J100111 = ''"
                    strSQL = strSQL & ",J100112 = ''"
                    strSQL = strSQL & ",J100113 = ''"
                    strSQL = strSQL & ",J100114 = ''"
                    strSQL = strSQL & ",J100115 = ''"
                    strSQL = strSQL & ",J100201 = ''"
                    strSQL = strSQL & ",J100202 = ''"
                    strSQL = strSQL & ",J100203 = ''"
                    strSQL = strSQL & ",J100204 = ''"
                    strSQL = strSQL & ",J100205 = ''"
                    strSQL = strSQL & ",J100206 = ''"
                    strSQL = strSQL & ",J100207 = ''"
                    strSQL = strSQL & ",J100208 = ''"
                    strSQL = strSQL & ",J100209 = ''"
                    strSQL = strSQL & ",J100210 = ''"
                    strSQL = strSQL & ",J100211 = ''"
                    strSQL = strSQL & ",J100212 = ''"
                    strSQL = strSQL & ",J100213 = ''"
                    strSQL = strSQL & ",J100214 = ''"
                    strSQL = strSQL & ",J100215 = ''"
                    strSQL = strSQL & ",J100301 = ''"
                    strSQL = strSQL & ",J100302 = ''"
                    strSQL = strSQL & ",J100303 = ''"
                    strSQL = strSQL & ",J100304 = ''"
                    strSQL = strSQL & ",J100305 = ''"
                    strSQL = strSQL & ",J100306 = ''"
                    strSQL = strSQL & ",J100307 = ''"
                    strSQL = strSQL & ",J100308 = ''"
                    strSQL = strSQL & ",J100309 = ''"
                    strSQL = strSQL & ",J100310 = ''"
                    strSQL = strSQL & ",J100311 = ''"
                    strSQL = strSQL & ",J100312 = ''"
                    strSQL = strSQL & ",J100313 = ''"
                    strSQL = strSQL & ",J100314 = ''"
                    strSQL = strSQL & ",J100315 = ''"
                    strSQL = strSQL & ",J100401 = ''"
                    strSQL = strSQL & ",J100402 = ''"
                    strSQL = strSQL & ",J100403 = ''"
                    strSQL = strSQL & ",J100404 = ''"
                    strSQL = strSQL & ",J100405 = ''"
                    strSQL = strSQL & ",J100406 = ''"
                    strSQL = strSQL & ",J100407 = ''"
                    strSQL = strSQL & ",J100408 = ''"
                    strSQL = strSQL & ",J100409 = ''"
                    strSQL = strSQL & ",J100410 = ''"
                    strSQL = strSQL & ",J100411 = ''"
                    strSQL = strSQL & ",J100412 = ''"
                    strSQL = strSQL & ",J100413 = ''"
                    strSQL = strSQL & ",J100414 = ''"
                    strSQL = strSQL & ",J100415 = ''"
                    strSQL = strSQL & ",J104001 = ''"
                    strSQL = strSQL & ",J104002 = ''"
                    strSQL = strSQL & ",J104003 = ''"
                    strSQL = strSQL & ",J104004 = ''"
                    strSQL = strSQL & ",J104005 = ''"
                    strSQL = strSQL & ",J104006 = ''"
                    strSQL = strSQL & ",J104007 = ''"
                    strSQL = strSQL & ",J104008 = ''"
                    strSQL = strSQL & ",J104009 = ''"
                    strSQL = strSQL & ",J104010 = ''"
                    strSQL = strSQL & ",J104011 = ''"
                    strSQL = strSQL & ",J104012 = ''"
                    strSQL = strSQL & ",J104013 = ''"
                    strSQL = strSQL & ",J104014 = ''"
                    strSQL = strSQL & ",J104015 = ''"
                    ' Appending the integer 0 adds the text "0", an unquoted numeric zero. The
                    ' J1041xx, J1044xx and J1045xx groups, 45 columns in all, are zeroed rather
                    ' than blanked.
                    strSQL = strSQL & ",J104101 =  " & 0
                    strSQL = strSQL & ",J104102 =  " & 0
                    strSQL = strSQL & ",J104103 =  " & 0
                    strSQL = strSQL & ",J104104 =  " & 0
                    strSQL = strSQL & ",J104105 =  " & 0
                    strSQL = strSQL & ",J104106 =  " & 0
                    strSQL = strSQL & ",J104107 =  " & 0
                    strSQL = strSQL & ",J104108 =  " & 0
                    strSQL = strSQL & ",J104109 =  " & 0
                    strSQL = strSQL & ",J104110 =  " & 0
                    strSQL = strSQL & ",J104111 =  " & 0
                    strSQL = strSQL & ",J104112 =  " & 0
                    strSQL = strSQL & ",J104113 =  " & 0
                    strSQL = strSQL & ",J104114 =  " & 0
                    strSQL = strSQL & ",J104115 =  " & 0
                    strSQL = strSQL & ",J104401 =  " & 0
                    strSQL = strSQL & ",J104402 =  " & 0
                    strSQL = strSQL & ",J104403 =  " & 0
                    strSQL = strSQL & ",J104404 =  " & 0
                    strSQL = strSQL & ",J104405 =  " & 0
                    strSQL = strSQL & ",J104406 =  " & 0
                    strSQL = strSQL & ",J104407 =  " & 0
                    strSQL = strSQL & ",J104408 =  " & 0
                    strSQL = strSQL & ",J104409 =  " & 0
                    strSQL = strSQL & ",J104410 =  " & 0
                    strSQL = strSQL & ",J104411 =  " & 0
                    strSQL = strSQL & ",J104412 =  " & 0
                    strSQL = strSQL & ",J104413 =  " & 0
                    strSQL = strSQL & ",J104414 =  " & 0
                    strSQL = strSQL & ",J104415 =  " & 0
                    strSQL = strSQL & ",J104501 =  " & 0
                    strSQL = strSQL & ",J104502 =  " & 0
                    strSQL = strSQL & ",J104503 =  " & 0
                    strSQL = strSQL & ",J104504 =  " & 0
                    strSQL = strSQL & ",J104505 =  " & 0
                    strSQL = strSQL & ",J104506 =  " & 0
                    strSQL = strSQL & ",J104507 =  " & 0
                    strSQL = strSQL & ",J104508 =  " & 0
                    strSQL = strSQL & ",J104509 =  " & 0
                    strSQL = strSQL & ",J104510 =  " & 0
                    strSQL = strSQL & ",J104511 =  " & 0
                    strSQL = strSQL & ",J104512 =  " & 0
                    strSQL = strSQL & ",J104513 =  " & 0
                    strSQL = strSQL & ",J104514 =  " & 0
                    strSQL = strSQL & ",J104515 =  " & 0
                    ' Keying on PKSEQ limits each UPDATE to the single row just read.
                    strSQL += " where PKSEQ = " & drW("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL)
                Loop
            End If

            ' This line is reached only after every selected row has been updated.
            J06006更12 = True

        Catch ex As Exception
            ' The failure is wrapped with the method name, and the cause is kept as the inner
            ' exception.
            Throw New Exception("J06006更12 " & ex.Message, ex)

        Finally
            ' The reader is disposed whether the loop completed or an exception is being rethrown.
            If drW IsNot Nothing Then
                drW.Dispose()
            End If
        End Try
    End Function
End Class
