' Recomputes report columns for the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each
' update method selects target rows, reads source values for the same NENDO, TCD and HCD, and
' writes them back through the shared db object with one UPDATE per row keyed on PKSEQ. JK45B更
' fills JISK042B from JISY012 and JISY21, while J09001公集2 derives J0082 of JISY10公 from J0081 of
' the same row. Refer, Refer2 and Refer3 build 'SELECT item FROM table WHERE cond' and return one
' value from the first row as a string, a decimal or a decimal sum. The globals and db must be set
' before any call.
Partial Public Class ClsKousin

    'JK45B更 JK45B  健診）検診等実施状況表
    '予防接種（健診）以外の集計を更新する()
    Public Function JK45B更(ByVal gikbn1 As Integer) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing

        Dim SQL As String
        ' On success the function returns True, and any failure is rethrown, so the paths shown
        ' give callers either True or an exception.
        JK45B更 = False

        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0112 as tb1_J0112"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0122 as tb1_J0122"
        SQL = SQL & ",tb1.SEL as tb1_SEL"
        SQL = SQL & ",tb1.CDATE as tb1_CDATE"
        SQL = SQL & " from JISK042B as tb1"
        ' With gikbn1 = 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With gikbn1 = 1, every
        ' insurer whose 保険者マスタ row has SEL = 1 is taken. Any other value matches neither branch
        ' and selects nothing. HCD must also lie in 300..887. For example, gikbn1 = 1 emits '1 =
        ' 0' and '1= 1', so only the SEL subquery decides.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0" & ")" & " or " & "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD" & ")" & "  = 1 " & " and " & "  " & gikbn1.ToString & "= 1" & ")" & ")" & " " & " and " & " tb1.HCD between 300 and 887 "

        Try
            'SELECT文の場合
            rs = db.ExecuteSql2(SQL)
            If rs.HasRows Then
                ' The source lookups for each row use that row's own NENDO, TCD and HCD as the
                ' condition. Refer2 yields 0 when the source has no matching row, so a missing
                ' source writes zeros instead of skipping the row.
                Do While rs.Read
                    '要精検者（腫瘍）（第二次予防事業対象者集計（高齢者の生活機能評価実施状況及び基本チェックリスト実施状況））
                    Dim Ｗ要精検者1腫瘍 As Decimal = Refer2("JISY012", "J0061+J0065", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    '精　密　検　診（運　動　機　能　向　上）
                    Dim Ｗ精密検診_運動_１ As Decimal = Refer2("JISY012", "J0064", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    '検診を実施した人数（閉じこもり・うつ防止）
                    Dim Ｗ検診を実施した人数_閉じ１ As Decimal = Refer2("JISY012", "J0063", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    '要精検者（閉じこもり・うつ防止）
                    Dim Ｗ要精検者_閉じこ１ As Decimal = Refer2("JISY012", "J0066", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))

                    'SQL更新コマンドの作成
                    SQL = "UPDATE JISK042B SET "
                    ' The tumour value is written to both J0011 and J0031. Refer2 sees the '+' in
                    ' 'J0061+J0065' and returns the sum of the two columns; for example, 4 and 2
                    ' give 6.
                    SQL = SQL & " J0011 =  " & Ｗ要精検者1腫瘍
                    SQL = SQL & ",J0012 =  " & Refer2("JISY012", "J0081", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    SQL = SQL & ",J0031 =  " & Ｗ要精検者1腫瘍
                    ' Values taken from JISY21 are scaled by 1000 before they are written, so 2.5
                    ' becomes 2500.
                    SQL = SQL & ",J0032 =  " & Refer2("JISY21", "J0051", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD")) * 1000
                    SQL = SQL & ",J0051 =  " & Ｗ精密検診_運動_１
                    SQL = SQL & ",J0052 =  " & Refer2("JISY012", "J0121", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    SQL = SQL & ",J0062 =  " & Refer2("JISY21", "J0053", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD")) * 1000
                    SQL = SQL & ",J0071 =  " & Ｗ検診を実施した人数_閉じ１
                    SQL = SQL & ",J0072 =  " & Refer2("JISY012", "J0141", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    SQL = SQL & ",J0092 =  " & Refer2("JISY21", "J0054", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD")) * 1000
                    SQL = SQL & ",J0111 =  " & Ｗ要精検者_閉じこ１
                    SQL = SQL & ",J0112 =  " & Refer2("JISY012", "J0171", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"))
                    SQL = SQL & ",J0122 =  " & Refer2("JISY21", "J0056", "NENDO = " & "'" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD")) * 1000
                    ' Only the selected row is changed, identified by the PKSEQ read in the outer
                    ' query.
                    SQL = SQL & " where " & ("PKSEQ = ") & rs("tb1_PKSEQ") & ";"
                    '更新実行
                    db.ExecuteSql(SQL)
                Loop
            End If

            JK45B更 = True

        Catch ex As Exception
            ' The method name is prefixed to the message, so a failure inside Refer2 surfaces as
            ' 'JK45B更 Refer2 ...'. The original exception is kept as InnerException.
            Throw New Exception("JK45B更 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

    End Function


    'J09001公集2 J09001公 老人保健事業集計（公費）
    '公費集計2を集計する
    Public Function J09001公集2() As Boolean

        Dim rs1 As Odbc.OdbcDataReader = Nothing

        Dim SQL As String

        Dim Ｗ高齢者訪問指導対象数 As Decimal
        Dim Ｗ延べ訪問実施数 As Decimal
        Dim Ｗ訪問実施人数 As Decimal
        Dim Ｗ訪問指導加算２人数 As Decimal
        Dim Ｗ訪問指導加算２回数 As Decimal
        J09001公集2 = False

        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & " from JISY10公 as tb1"
        ' Only the prefecture-wide row of the year is processed, with HCD fixed at 999 and div at
        ' 0. Just PKSEQ is fetched here, and each row is re-read by its key below.
        SQL = SQL & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'  " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD = " & 999 & " and div = 0;"

        Try
            'SELECT文の場合
            rs1 = db.ExecuteSql2(SQL)
            If rs1.HasRows Then

                Do While rs1.Read

                    SQL = "select "
                    SQL = SQL & " tb1.NENDO as tb1_NENDO"
                    SQL = SQL & ",tb1.TUKI as tb1_TUKI"
                    SQL = SQL & ",tb1.TCD as tb1_TCD"
                    SQL = SQL & ",tb1.HCD as tb1_HCD"
                    SQL = SQL & ",tb1.DIV as tb1_DIV"
                    SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL = SQL & ",tb1.J0081 as tb1_J0081"
                    SQL = SQL & ",tb1.SEL as tb1_SEL"
                    SQL = SQL & ",tb1.CDATE as tb1_CDATE"
                    SQL = SQL & " from JISY10公 as tb1"
                    SQL = SQL & " where " & ("PKSEQ = ") & rs1("tb1_PKSEQ") & ";"

                    ' This second reader fetches the full row by PKSEQ. It is disposed in the
                    ' inner Finally before the UPDATE runs, so only the outer reader is open when
                    ' db.ExecuteSql executes.
                    Dim rs As Odbc.OdbcDataReader = db.ExecuteSql2(SQL)
                    Try

                    ' The key came from the outer query on the same table, so a single Read is
                    ' relied on to position at that row.
                    rs.Read()

                    Ｗ延べ訪問実施数 = rs("tb1_J0081")

                    'SQL更新コマンドの作成
                    SQL = "UPDATE JISY10公 SET "
                    ' J0082 receives half of J0081, passed to cm.Round with the arguments 0 and 1.
                    ' For example, J0081 = 7 hands 3.5 to cm.Round.
                    SQL = SQL & " J0082 =  " & cm.Round((Ｗ延べ訪問実施数 * 1) / 2, 0, 1)

                    SQL = SQL & " where " & ("PKSEQ = ") & rs1("tb1_PKSEQ") & ";"

                    Finally
                        rs.Dispose()
                    End Try

                    '更新実行
                    db.ExecuteSql(SQL)

                Loop
            End If

            J09001公集2 = True

        Catch ex As Exception

            ' Same wrapping as in JK45B更, so the trail starts with 'J09001公集2'.
            Throw New Exception("J09001公集2 " & ex.Message, ex)

        Finally
            If rs1 IsNot Nothing Then rs1.Dispose()
        End Try

    End Function

    ''' <param name="pTable">テーブル名(テーブル名のSelect文)</param>
    ''' <param name="pItem">取得するレコードの列名　スペースで区切ってもよい。関数にすれば複数の値を返すことも可能</param>
    ''' <param name="pCond">条件式</param>
    ''' <param name="pDsn">DSN名</param>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String

        Refer = ""

        '計算列の有無と,スキーマの取得の要不要判定に使う
        Dim kFlg As Boolean = False

        'レコードセット
        Dim rs As Odbc.OdbcDataReader = Nothing
        'SQL文字列
        Dim SQL As String = ""

        Dim dt As New DataTable
        '型名
        Dim str型名 As String
        '文字列型かどうかのフラグ
        Dim bIsStr As Boolean = False

        'あらかじめ処理の高速化のため,計算列であるかどうかを調べる
        'キーワード'+' or '-' or '*' or '/' が含まれていれば計算列とする


        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            ' Any '+', '-', '*' or '/' in pItem marks it as an expression, so a column name
            ' containing '-' is treated the same way.
            kFlg = True
            ' bIsStr works opposite to its name: True marks a numeric result. That flag decides
            ' between '0' and '' when no row is found, and it is passed on to GetValue.
            bIsStr = True  '計算結果は数値

            '列名がない計算列にas itemを付与する
            pItem += " as item"

        End If

        'SQL文作成
        SQL = "SELECT " & pItem & " FROM " & pTable

        '条件文があれば追加
        If pCond <> "" Then
            ' pCond is appended verbatim, so it must be a complete condition with its literals
            ' already quoted, as callers do with NENDO = '...'.
            SQL = SQL & " Where " & pCond
        End If
        'セミコロン付与
        SQL = SQL & ";"

        Try

            ' The column type is only looked up for a plain column.
            If Not kFlg Then       '計算列の時はスキーマ取得を省略
                dt = db.GetSchema(pTable.ToLower())

                For r As Integer = 0 To dt.Rows.Count - 1

                    ' The lowercased pItem must equal COLUMN_NAME exactly. An item with spaces or
                    ' a function call matches nothing, so bIsStr stays False.
                    If (dt.Rows(r)("COLUMN_NAME").ToString = pItem.ToLower()) Then
                        str型名 = dt.Rows(r)("TYPE_NAME")    '型名を取得

                        ' Any type name containing char, date or time counts as text. For example,
                        ' 'varchar', 'date' and 'timestamp' all give False, while a name such as
                        ' 'numeric' reaches the True below.
                        If (str型名.IndexOf("varchar", StringComparison.OrdinalIgnoreCase)) >= 0 Or (str型名.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0) Or (str型名.IndexOf("date", StringComparison.OrdinalIgnoreCase)) >= 0 Or (str型名.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0) Or (str型名.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0) Then
                            bIsStr = False
                            Exit For
                        End If

                        bIsStr = True    '文字列型ではないのでブール型をtrueにする
                        Exit For
                    End If
                Next

            End If

            'SELECT文実行
            rs = db.ExecuteSql2(SQL)
            'レコードがある場合実行
            If rs.HasRows Then
                '読込み
                rs.Read()

                If kFlg Then
                    ' An expression is read through its added alias 'item', and a plain column by
                    ' its own name.
                    Refer = GetValue(rs, "item", bIsStr)
                Else
                    Refer = GetValue(rs, pItem, bIsStr)

                End If
            Else
                'IsStr=trueの時は,数値
                If bIsStr Then
                    ' When no row matches, numeric items return '0', and text items and unmatched
                    ' columns return ''.
                    Refer = "0"		'数値の時
                Else 'false   
                    Refer = ""		'それ以外の時
                End If
            End If

        Catch ex As Exception

            Throw New Exception("Refer " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try

    End Function

    'Refer2  数値を返すCount関数など

    '引数は関数の頭に付くA社の命名に従っている

    '@param string Item 取得するレコードの列名　スペースで区切ってもよい。関数にすれば複数の値を返すことも可能
    '@param string tale テーブル名
    '@param string cond 条件式
    '@Return decimal Itemの値


    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal

        ' The result stays 0 when the query returns no rows.
        Refer2 = 0

        'SelectSQL文格納用
        Dim SQL As String = ""

        Dim rs As Odbc.OdbcDataReader = Nothing

        Dim dt As New DataTable
        Dim kFlg As Boolean     'キーワード'+' or '-' or '*' or '/'の有無
        'あらかじめ処理の高速化のため,計算列であるかどうかを調べる
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            ' This is the same expression test as in Refer. The alias only names the column,
            ' because the value is read by position below.
            kFlg = True
            '列名がない計算列にas itemを付与する
            pItem += " as item"
        End If
        'SQL文作成
        SQL = "SELECT " & pItem & " FROM " & pTable


        '条件文があれば追加
        If pCond <> "" Then
            SQL = SQL & " Where " & pCond
        End If

        'セミコロン付与
        SQL = SQL & ";"


        Try
            'SELECT文実行
            rs = db.ExecuteSql2(SQL)
            'レコードがある場合読込み実行
            If rs.HasRows Then

                rs.Read()
                ' Only the first column of the first row is used, and any further matching rows
                ' are ignored.
                Refer2 = CDec(rs(0))

            End If

        Catch ex As Exception

            ' The 'Refer2' prefix ends up nested inside the caller's own prefix.
            Throw New Exception("Refer2 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Sums pItem over every row matching pCond and returns the total as a Decimal, or 0 when
    ''' nothing is summed.
    ''' </summary>
    Public Function Refer3(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal

        Refer3 = 0

        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim dt As New DataTable

        '合計する必要があるので．前にsumを付与した上で追加
        pItem = "sum(" & pItem & ") as item"

        ' For example, pItem 'J0081' with pCond 'HCD = 1' on table t gives 'SELECT sum(J0081) as
        ' item FROM t Where HCD = 1;'.
        SQL = "SELECT " & pItem & " FROM " & pTable

        '条件文があれば追加
        If pCond <> "" Then
            SQL = SQL & " Where " & pCond
        End If

        'セミコロン付与
        SQL = SQL & ";"


        Try
            'SELECT文実行
            rs = db.ExecuteSql2(SQL)
            'レコードがある場合読込み実行
            If rs.HasRows Then

                rs.Read()
                ' An aggregate without GROUP BY returns one row even when nothing matches, with a
                ' NULL sum. That NULL is skipped here, so the result stays 0.
                If Not IsDBNull(rs(0)) Then Refer3 = CDec(rs(0))

            End If

            rs.Dispose()
        Catch ex As Exception

            ' The message is prefixed with 'Refer3', matching the other lookups.
            Throw New Exception("Refer3 " & ex.Message, ex)

        End Try

    End Function

End Class
