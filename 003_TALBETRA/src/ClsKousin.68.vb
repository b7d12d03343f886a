' Rebuilds the JISY07WK work table for one year and prefecture. It empties the table, reads
' qualifying base rows (DIV 1 to 18) from JISY08F111, and inserts one JISY07WK row per base row.
' Each inserted row copies the key and descriptive columns and adds amounts that combine the base
' DIV with its companion DIV+18. Those amounts come through Refer2, from JISY08KF731 by KBN code
' and from JISY08F111 itself. The year, prefecture and insurer come from the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before the call.
Option Strict Off
Option Explicit On

Imports TALBETRA.ClsFree
Imports TALBETRA.ClsCalc

Partial Public Class ClsKousin

  '更新処理18(82f)(J060122)
  '機能：   給付費と内部取引を算定する
  '引数：   なし
  '戻り値： True：正常、False：エラー
  '備考：
  Public Function J060122更31(ByVal gikbn1 As Integer) As Boolean

    ' rs starts as Nothing so the Finally block can tell whether the reader was ever opened.
    Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
    Dim sSQL As String
    ' Failures inside the Try are rethrown rather than returned as False, so callers see either
    ' True or an exception.
    J060122更31 = False

    '前処理　J070622開　で取得したデータを削除
    db.ExecuteSql("Delete From JISY07WK")


    'データの取得
    'SELECT文の生成
    sSQL = "select "
    sSQL = sSQL & " tb1.NENDO as tb1_NENDO"
    sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
    sSQL = sSQL & ",tb1.TCD as tb1_TCD"
    sSQL = sSQL & ",tb1.HCD as tb1_HCD"
    sSQL = sSQL & ",tb1.DIV as tb1_DIV"
    sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
    sSQL = sSQL & ",tb1.J0001 as tb1_J0001"
    sSQL = sSQL & ",tb1.J0002 as tb1_J0002"
    sSQL = sSQL & ",tb1.J0003 as tb1_J0003"
    sSQL = sSQL & ",tb1.J0004 as tb1_J0004"
    sSQL = sSQL & ",tb1.J0010 as tb1_J0010"
    sSQL = sSQL & ",tb1.J0017 as tb1_J0017"
    sSQL = sSQL & ",tb1.J0011 as tb1_J0011"
    sSQL = sSQL & ",tb1.J0014 as tb1_J0014"

    sSQL = sSQL & " from JISY08F111 as tb1"

    'WHERE文追加　前設定画面の入力された年度、全体だったら都道府県は順番に
    '県
    sSQL = sSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
    ' NENDO is compared as quoted text and TCD as an unquoted number.
    sSQL = sSQL & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
    '保険者　順番に
    sSQL = sSQL & " and ("
    ' gikbn1 picks the insurer scope: 0 limits rows to the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ' takes every insurer whose 保険者マスタ row has SEL = 1; any other value matches no row and leaves
    ' JISY07WK empty.
    sSQL = sSQL & "(tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
    sSQL = sSQL & " and " & gikbn1.ToString & " = 0)"
    sSQL = sSQL & " or ("
    sSQL = sSQL & "(select SEL from 保険者マスタ"
    sSQL = sSQL & " where TCD = tb1.TCD"
    sSQL = sSQL & " and HCD = tb1.HCD) = 1"
    sSQL = sSQL & " and " & gikbn1.ToString & "= 1))"


    ' Rows with an empty J0010 are dropped, and so are rows with a NULL J0010, since a comparison
    ' with NULL yields unknown.
    sSQL = sSQL & " and tb1.J0010<>''"

    'CDが300-887で、総括票で歯科ならば、ループ条件（ｶｳﾝﾀ!=18）を満たす
    '総括票区分は添付資料2　P16参照
    sSQL = sSQL & " and tb1.HCD between 300 and 887"
    ' Only base divisions 1 to 18 are read; each one's companion row at DIV+18 (19 to 36) is
    ' reached through subqueries and Refer2, never selected directly.
    sSQL = sSQL & " and tb1.DIV between 01 and 18"


    ' A row qualifies when its own J0011 or its companion's J0011 is nonzero; if no companion row
    ' exists the subquery gives NULL, so only the row's own J0011 counts.
    sSQL = sSQL & " and ((tb1.J0011<>0) or ((select J0011 from JISY08F111 where "
    sSQL = sSQL & " NENDO = tb1.NENDO and"
    sSQL = sSQL & " TCD = tb1.TCD and"
    sSQL = sSQL & " HCD = tb1.HCD and"
    sSQL = sSQL & " DIV = tb1.DIV+18) <>0))"

    Try

      rs = db.ExecuteSql2(sSQL)

      ' With no matching rows the table stays empty and the function still returns True.
      If rs.HasRows Then

        While rs.Read

          ' Values fill the column list by position: J0010 goes to J0040, the KBN 7324 sum to
          ' J0041, J0017 to J0044, the 7325 sum to J0341, the 7326 sum to J0641, the JISY08F111
          ' difference to J0041SORT, and the four literal zeros to J0042, J0045, J0345 and J0645.
          sSQL = "insert into JISY07WK("
          sSQL = sSQL & "  NENDO"
          sSQL = sSQL & " ,TUKI"
          sSQL = sSQL & " ,TCD"
          sSQL = sSQL & " ,HCD"
          sSQL = sSQL & " ,DIV"
          sSQL = sSQL & " ,CHKKEY"
          sSQL = sSQL & " ,J0001"
          sSQL = sSQL & " ,J0002"
          sSQL = sSQL & " ,J0003"
          sSQL = sSQL & " ,J0004"
          sSQL = sSQL & " ,J0040"
          sSQL = sSQL & " ,J0041"
          sSQL = sSQL & " ,J0042"
          sSQL = sSQL & " ,J0044"
          sSQL = sSQL & " ,J0045"
          sSQL = sSQL & " ,J0341"
          sSQL = sSQL & " ,J0345"
          sSQL = sSQL & " ,J0641"
          sSQL = sSQL & " ,J0645"
          sSQL = sSQL & " ,J0041SORT"

          sSQL = sSQL & ")"
          sSQL = sSQL & " values("
          sSQL = sSQL & " " & "'" & rs("tb1_NENDO") & "'"

          '月が空白ならばnull
          sSQL = sSQL & "," & IIf(IsDBNull(rs("tb1_TUKI")), "null", _
                                  "'" & rs("tb1_TUKI") & "'")


          ' TCD and HCD are written unquoted as numbers, while the other key columns are quoted
          ' text.
          sSQL = sSQL & "," & rs("tb1_TCD").ToString
          sSQL = sSQL & "," & rs("tb1_HCD").ToString
          sSQL = sSQL & "," & "'" & rs("tb1_DIV") & "'"
          sSQL = sSQL & "," & "'" & rs("tb1_CHKKEY") & "'"
          sSQL = sSQL & "," & "'" & rs("tb1_J0001") & "'"
          sSQL = sSQL & "," & "'" & rs("tb1_J0002") & "'"
          sSQL = sSQL & "," & "'" & rs("tb1_J0003") & "'"
          sSQL = sSQL & "," & "'" & rs("tb1_J0004") & "'"
          ' Each KBN amount that follows adds Refer2's J0011-J0014 from JISY08KF731 at DIV and at
          ' DIV+18; because + binds tighter than &, DIV+18 is computed before concatenation, so
          ' DIV 5 looks up DIV 23.
          sSQL = sSQL & "," & "'" & rs("tb1_J0010") & "'"

          '40
          '新計算対応
          sSQL = sSQL & "," & Refer2("JISY08KF731", "J0011-J0014", _
                                     "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
                                     rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
                                     " And DIV = " & rs("tb1_DIV") & _
                                     " And KBN = '7324'", "") + _
                                     Refer2("JISY08KF731", "J0011-J0014", _
                                    "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
                                    rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
                                    " And DIV = " & rs("tb1_DIV") + 18 & _
                                    " And KBN = '7324'", "") + 0
          '41
          sSQL = sSQL & "," & "0"

          'SORT用J0041

          sSQL = sSQL & "," & "'" & rs("tb1_J0017") + 0 & "'"
          '42
          sSQL = sSQL & "," & "0"

          '44
          sSQL = sSQL & "," & Refer2("JISY08KF731", "J0011-J0014", _
                                      "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
                                      rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
                                      " And DIV = " & rs("tb1_DIV") & _
                                      " And KBN = '7325'", "") + _
                                      Refer2("JISY08KF731", "J0011-J0014", _
                                     "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
                                     rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
                                     " And DIV = " & rs("tb1_DIV") + 18 & _
                                     " And KBN = '7325'", "") + 0
          '45
          sSQL = sSQL & "," & "0"

          '341
          sSQL = sSQL & "," & Refer2("JISY08KF731", "J0011-J0014", _
                                     "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
                                     rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
                                     " And DIV = " & rs("tb1_DIV") & _
                                     " And KBN = '7326'", "") + _
                                     Refer2("JISY08KF731", "J0011-J0014", _
                                    "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
                                    rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
                                    " And DIV = " & rs("tb1_DIV") + 18 & _
                                    " And KBN = '7326'", "") + 0
          '345
          sSQL = sSQL & "," & "0"

          '641
          sSQL = sSQL & "," & _
          rs("tb1_J0011") - rs("tb1_J0014") + _
          Refer2("JISY08F111", "J0011-J0014", _
               "NENDO = '" & rs("tb1_NENDO") & "' And TCD = " & _
               rs("tb1_TCD") & " And HCD = " & rs("tb1_HCD") & _
               " And DIV = " & rs("tb1_DIV") + 18, "") + 0

          '645
          sSQL = sSQL & ");"

          ' The last value is this row's J0011 minus J0014 plus the same difference on its DIV+18
          ' row in JISY08F111; with 100-30 and 50-10 it writes 110.
          db.ExecuteSql(sSQL)

        End While

      End If

      ' Reached only after every fetched row has been inserted.
      J060122更31 = True

      ' Exit Function still runs the Finally block, so the reader is disposed on success as well
      ' as on error.
      Exit Function

    Catch ex As Exception
      ' The method name is prefixed to the message and the original exception is kept as the inner
      ' exception.
      Throw New Exception("J060122更31 " & ex.Message, ex)
    Finally
      If rs IsNot Nothing Then
        rs.Dispose()
      End If
    End Try

  End Function
End Class
