' Two database routines clear or renumber rows in place. J06005更CL2 selects rows of JISY07002A for
' the year gﾈﾝﾄﾞ and the prefecture number gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited either to one insurer number or
' to every insurer flagged in 保険者マスタ. For each selected row it resets the J300xxx, J304xxx,
' J400xxx and J404xxx columns to empty text or zero, keyed by PKSEQ. J06005更ST reads the whole
' work table JISY07WK in a fixed order and writes a running sequence number into DIV, restarting
' at 1 for each HCD. Both methods read rows through db.ExecuteSql2, issue one db.ExecuteSql update
' per row, return True on completion and rethrow any failure with the method name prefixed.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsKousin 'ccm4634

    '**********************************************************************
    '　処　理　名：国保データ登録（更）
    '　関数　　名：J06005更CL2(gikbn1)
    '　処理説明　：それぞれの更登録(DB)
    '　引　　数：gikbn1=0:保健者分または当月分(春の年度時) 1:後期広域連合分提出データのみ
    '　戻　り　値：True：登録成功、False：登録失敗
    '　備　　考　：ccm6174 2023-09-27
    '**********************************************************************
    Public Function J06005更CL2(ByVal gikbn1 As Integer) As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' returned one before disposing it.
        Dim dbreader As OdbcDataReader = Nothing
        ' The result starts False and becomes True only after the loop. Any failure leaves through
        ' the rethrow in Catch, so a caller gets either True or an exception.
        J06005更CL2 = False

        Dim sql As String

        ' The select returns PKSEQ, the key columns and every J3/J4 column. The loop below reads
        ' only the tb1_PKSEQ alias, which identifies the row to reset.
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J300101 as tb1_J300101"
        sql += ",tb1.J300102 as tb1_J300102"
        sql += ",tb1.J300103 as tb1_J300103"
        sql += ",tb1.J300104 as tb1_J300104"
        sql += ",tb1.J300105 as tb1_J300105"
        sql += ",tb1.J300106 as tb1_J300106"
        sql += ",tb1.J300107 as tb1_J300107"
        sql += ",tb1.J300108 as tb1_J300108"
        sql += ",tb1.J300109 as tb1_J300109"
        sql += ",tb1.J300201 as tb1_J300201"
        sql += ",tb1.J300202 as tb1_J300202"
        sql += ",tb1.J300203 as tb1_J300203"
        sql += ",tb1.J300204 as tb1_J300204"
        sql += ",tb1.J300205 as tb1_J300205"
        sql += ",tb1.J300206 as tb1_J300206"
        sql += ",tb1.J300207 as tb1_J300207"
        sql += ",tb1.J300208 as tb1_J300208"
        sql += ",tb1.J300209 as tb1_J300209"
        sql += ",tb1.J300301 as tb1_J300301"
        sql += ",tb1.J300302 as tb1_J300302"
        sql += ",tb1.J300303 as tb1_J300303"
        sql += ",tb1.J300304 as tb1_J300304"
        sql += ",tb1.J300305 as tb1_J300305"
        sql += ",tb1.J300306 as tb1_J300306"
        sql += ",tb1.J300307 as tb1_J300307"
        sql += ",tb1.J300308 as tb1_J300308"
        sql += ",tb1.J300309 as tb1_J300309"
        sql += ",tb1.J300401 as tb1_J300401"
        sql += ",tb1.J300402 as tb1_J300402"
        sql += ",tb1.J300403 as tb1_J300403"
        sql += ",tb1.J300404 as tb1_J300404"
        sql += ",tb1.J300405 as tb1_J300405"
        sql += ",tb1.J300406 as tb1_J300406"
        sql += ",tb1.J300407 as tb1_J300407"
        sql += ",tb1.J300408 as tb1_J300408"
        sql += ",tb1.J300409 as tb1_J300409"
        sql += ",tb1.J304001 as tb1_J304001"
        sql += ",tb1.J304002 as tb1_J304002"
        sql += ",tb1.J304003 as tb1_J304003"
        sql += ",tb1.J304004 as tb1_J304004"
        sql += ",tb1.J304005 as tb1_J304005"
        sql += ",tb1.J304006 as tb1_J304006"
        sql += ",tb1.J304007 as tb1_J304007"
        sql += ",tb1.J304008 as tb1_J304008"
        sql += ",tb1.J304009 as tb1_J304009"
        sql += ",tb1.J304101 as tb1_J304101"
        sql += ",tb1.J304102 as tb1_J304102"
        sql += ",tb1.J304103 as tb1_J304103"
        sql += ",tb1.J304104 as tb1_J304104"
        sql += ",tb1.J304105 as tb1_J304105"
        sql += ",tb1.J304106 as tb1_J304106"
        sql += ",tb1.J304107 as tb1_J304107"
        sql += ",tb1.J304108 as tb1_J304108"
        sql += ",tb1.J304109 as tb1_J304109"
        sql += ",tb1.J304401 as tb1_J304401"
        sql += ",tb1.J304402 as tb1_J304402"
        sql += ",tb1.J304403 as tb1_J304403"
        sql += ",tb1.J304404 as tb1_J304404"
        sql += ",tb1.J304405 as tb1_J304405"
        sql += ",tb1.J304406 as tb1_J304406"
        sql += ",tb1.J304407 as tb1_J304407"
        sql += ",tb1.J304408 as tb1_J304408"
        sql += ",tb1.J304409 as tb1_J304409"
        sql += ",tb1.J304501 as tb1_J304501"
        sql += ",tb1.J304502 as tb1_J304502"
        sql += ",tb1.J304503 as tb1_J304503"
        sql += ",tb1.J304504 as tb1_J304504"
        sql += ",tb1.J304505 as tb1_J304505"
        sql += ",tb1.J304506 as tb1_J304506"
        sql += ",tb1.J304507 as tb1_J304507"
        sql += ",tb1.J304508 as tb1_J304508"
        sql += ",tb1.J304509 as tb1_J304509"
        sql += ",tb1.J400101 as tb1_J400101"
        sql += ",tb1.J400102 as tb1_J400102"
        sql += ",tb1.J400103 as tb1_J400103"
        sql += ",tb1.J400104 as tb1_J400104"
        sql += ",tb1.J400105 as tb1_J400105"
        sql += ",tb1.J400106 as tb1_J400106"
        sql += ",tb1.J400107 as tb1_J400107"
        sql += ",tb1.J400108 as tb1_J400108"
        sql += ",tb1.J400109 as tb1_J400109"
        sql += ",tb1.J400201 as tb1_J400201"
        sql += ",tb1.J400202 as tb1_J400202"
        sql += ",tb1.J400203 as tb1_J400203"
        sql += ",tb1.J400204 as tb1_J400204"
        sql += ",tb1.J400205 as tb1_J400205"
        sql += ",tb1.J400206 as tb1_J400206"
        sql += ",tb1.J400207 as tb1_J400207"
        sql += ",tb1.J400208 as tb1_J400208"
        sql += ",tb1.J400209 as tb1_J400209"
        sql += ",tb1.J400301 as tb1_J400301"
        sql += ",tb1.J400302 as tb1_J400302"
        sql += ",tb1.J400303 as tb1_J400303"
        sql += ",tb1.J400304 as tb1_J400304"
        sql += ",tb1.J400305 as tb1_J400305"
        sql += ",tb1.J400306 as tb1_J400306"
        sql += ",tb1.J400307 as tb1_J400307"
        sql += ",tb1.J400308 as tb1_J400308"
        sql += ",tb1.J400309 as tb1_J400309"
        sql += ",tb1.J400401 as tb1_J400401"
        sql += ",tb1.J400402 as tb1_J400402"
        sql += ",tb1.J400403 as tb1_J400403"
        sql += ",tb1.J400404 as tb1_J400404"
        sql += ",tb1.J400405 as tb1_J400405"
        sql += ",tb1.J400406 as tb1_J400406"
        sql += ",tb1.J400407 as tb1_J400407"
        sql += ",tb1.J400408 as tb1_J400408"
        sql += ",tb1.J400409 as tb1_J400409"
        sql += ",tb1.J404001 as tb1_J404001"
        sql += ",tb1.J404002 as tb1_J404002"
        sql += ",tb1.J404003 as tb1_J404003"
        sql += ",tb1.J404004 as tb1_J404004"
        sql += ",tb1.J404005 as tb1_J404005"
        sql += ",tb1.J404006 as tb1_J404006"
        sql += ",tb1.J404007 as tb1_J404007"
        sql += ",tb1.J404008 as tb1_J404008"
        sql += ",tb1.J404009 as tb1_J404009"
        sql += ",tb1.J404101 as tb1_J404101"
        sql += ",tb1.J404102 as tb1_J404102"
        sql += ",tb1.J404103 as tb1_J404103"
        sql += ",tb1.J404104 as tb1_J404104"
        sql += ",tb1.J404105 as tb1_J404105"
        sql += ",tb1.J404106 as tb1_J404106"
        sql += ",tb1.J404107 as tb1_J404107"
        sql += ",tb1.J404108 as tb1_J404108"
        sql += ",tb1.J404109 as tb1_J404109"
        sql += ",tb1.J404401 as tb1_J404401"
        sql += ",tb1.J404402 as tb1_J404402"
        sql += ",tb1.J404403 as tb1_J404403"
        sql += ",tb1.J404404 as tb1_J404404"
        sql += ",tb1.J404405 as tb1_J404405"
        sql += ",tb1.J404406 as tb1_J404406"
        sql += ",tb1.J404407 as tb1_J404407"
        sql += ",tb1.J404408 as tb1_J404408"
        sql += ",tb1.J404409 as tb1_J404409"
        sql += ",tb1.J404501 as tb1_J404501"
        sql += ",tb1.J404502 as tb1_J404502"
        sql += ",tb1.J404503 as tb1_J404503"
        sql += ",tb1.J404504 as tb1_J404504"
        sql += ",tb1.J404505 as tb1_J404505"
        sql += ",tb1.J404506 as tb1_J404506"
        sql += ",tb1.J404507 as tb1_J404507"
        sql += ",tb1.J404508 as tb1_J404508"
        sql += ",tb1.J404509 as tb1_J404509"
        sql += " from JISY07002A as tb1"
        ' Values are concatenated straight into the SQL text. NENDO is compared as a quoted
        ' string, while TCD is compared as an unquoted number.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is written in as a literal to pick a branch. With 0, the clause reads "(tb1.HCD =
        ' n and 0 = 0) or (... and 0= 1)", so only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With
        ' 1, the first branch is false and rows match when their 保険者マスタ entry for the same TCD and
        ' HCD has SEL = 1. Any other value, such as 2, makes both branches false, so nothing is
        ' reset and the method still returns True. The scalar subquery must yield at most one SEL
        ' per TCD/HCD pair, or the database raises an error.
        sql += "  and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' The bounds are numeric literals, so 001 is simply 1. In both modes only insurer numbers
        ' 1 to 299 are reset.
        sql += "  and  tb1.HCD between 001 and 299 "

        Try
            ' When nothing matches, HasRows is False, the loop is skipped and the method still
            ' succeeds.
            dbreader = db.ExecuteSql2(sql)
            If dbreader.HasRows = True Then
                ' Each fetched row gets its own UPDATE statement, so N matching rows cost N
                ' separate round trips through db.ExecuteSql.
                While dbreader.Read
                    Dim sql_update As String
                    ' Columns in the 3001 to 3004 and 3040 groups are set to the empty string. The
                    ' 3041, 3044 and 3045 groups are set to zero, and the J400/J404 blocks below
                    ' follow the same split.
                    sql_update = "UPDATE JISY07002A SET "
                    sql_update += " J300101 = ''"
                    sql_update += ",J300102 = ''"
                    sql_update += ",J300103 = ''"
                    sql_update += ",J300104 = ''"
                    sql_update += ",J300105 = ''"
                    sql_update += ",J300106 = ''"
                    sql_update += ",J300107 = ''"
                    sql_update += ",J300108 = ''"
                    sql_update += ",J300109 = ''"
                    sql_update += ",J300201 = ''"
                    sql_update += ",J300202 = ''"
                    sql_update += ",J300203 = ''"
                    sql_update += ",J300204 = ''"
                    sql_update += ",J300205 = ''"
                    sql_update += ",J300206 = ''"
                    sql_update += ",J300207 = ''"
                    sql_update += ",J300208 = ''"
                    sql_update += ",J300209 = ''"
                    sql_update += ",J300301 = ''"
                    sql_update += ",J300302 = ''"
                    sql_update += ",J300303 = ''"
                    sql_update += ",J300304 = ''"
                    sql_update += ",J300305 = ''"
                    sql_update += ",J300306 = ''"
                    sql_update += ",J300307 = ''"
                    sql_update += ",J300308 = ''"
                    sql_update += ",J300309 = ''"
                    sql_update += ",J300401 = ''"
                    sql_update += ",J300402 = ''"
                    sql_update += ",J300403 = ''"
                    sql_update += ",J300404 = ''"
                    sql_update += ",J300405 = ''"
                    sql_update += ",J300406 = ''"
                    sql_update += ",J300407 = ''"
                    sql_update += ",J300408 = ''"
                    sql_update += ",J300409 = ''"
                    sql_update += ",J304001 = ''"
                    sql_update += ",J304002 = ''"
                    sql_update += ",J304003 = ''"
                    sql_update += ",J304004 = ''"
                    sql_update += ",J304005 = ''"
                    sql_update += ",J304006 = ''"
                    sql_update += ",J304007 = ''"
                    sql_update += ",J304008 = ''"
                    sql_update += ",J304009 = ''"
                    ' Appending the integer 0 to a string yields the text "0", so the statement
                    ' reads ",J304101 =  0" with no quotes. These columns receive a numeric zero
                    ' rather than text.
                    sql_update += ",J304101 =  " & 0
                    sql_update += ",J304102 =  " & 0
                    sql_update += ",J304103 =  " & 0
                    sql_update += ",J304104 =  " & 0
                    sql_update += ",J304105 =  " & 0
                    sql_update += ",J304106 =  " & 0
                    sql_update += ",J304107 =  " & 0
                    sql_update += ",J304108 =  " & 0
                    sql_update += ",J304109 =  " & 0
                    sql_update += ",J304401 =  " & 0
                    sql_update += ",J304402 =  " & 0
                    sql_update += ",J304403 =  " & 0
                    sql_update += ",J304404 =  " & 0
                    sql_update += ",J304405 =  " & 0
                    sql_update += ",J304406 =  " & 0
                    sql_update += ",J304407 =  " & 0
                    sql_update += ",J304408 =  " & 0
                    sql_update += ",J304409 =  " & 0
                    sql_update += ",J304501 =  " & 0
                    sql_update += ",J304502 =  " & 0
                    sql_update += ",J304503 =  " & 0
                    sql_update += ",J304504 =  " & 0
                    sql_update += ",J304505 =  " & 0
                    sql_update += ",J304506 =  " & 0
                    sql_update += ",J304507 =  " & 0
                    sql_update += ",J304508 =  " & 0
                    sql_update += ",J304509 =  " & 0
                    ' This block mirrors the J300 block above, column for column. A column added
                    ' to one side needs the same treatment on the other to keep both halves
                    ' cleared alike.
                    sql_update += ",J400101 = ''"
                    sql_update += ",J400102 = ''"
                    sql_update += ",J400103 = ''"
                    sql_update += ",J400104 = ''"
                    sql_update += ",J400105 = ''"
                    sql_update += ",J400106 = ''"
                    sql_update += ",J400107 = ''"
                    sql_update += ",J400108 = ''"
                    sql_update += ",J400109 = ''"
                    sql_update += ",J400201 = ''"
                    sql_update += ",J400202 = ''"
                    sql_update += ",J400203 = ''"
                    sql_update += ",J400204 = ''"
                    sql_update += ",J400205 = ''"
                    sql_update += ",J400206 = ''"
                    sql_update += ",J400207 = ''"
                    sql_update += ",J400208 = ''"
                    sql_update += ",J400209 = ''"
                    sql_update += ",J400301 = ''"
                    sql_update += ",J400302 = ''"
                    sql_update += ",J400303 = ''"
                    sql_update += ",J400304 = ''"
                    sql_update += ",J400305 = ''"
                    sql_update += ",J400306 = ''"
                    sql_update += ",J400307 = ''"
                    sql_update += ",J400308 = ''"
                    sql_update += ",J400309 = ''"
                    sql_update += ",J400401 = ''"
                    sql_update += ",J400402 = ''"
                    sql_update += ",J400403 = ''"
                    sql_update += ",J400404 = ''"
                    sql_update += ",J400405 = ''"
                    sql_update += ",J400406 = ''"
                    sql_update += ",J400407 = ''"
                    sql_update += ",J400408 = ''"
                    sql_update += ",J400409 = ''"
                    sql_update += ",J404001 = ''"
                    sql_update += ",J404002 = ''"
                    sql_update += ",J404003 = ''"
                    sql_update += ",J404004 = ''"
                    sql_update += ",J404005 = ''"
                    sql_update += ",J404006 = ''"
                    sql_update += ",J404007 = ''"
                    sql_update += ",J404008 = ''"
                    sql_update += ",J404009 = ''"
                    ' These numeric J4041xx, J4044xx and J4045xx columns are zeroed the same way
                    ' as their J3041xx, J3044xx and J3045xx counterparts.
                    sql_update += ",J404101 =  " & 0
                    sql_update += ",J404102 =  " & 0
                    sql_update += ",J404103 =  " & 0
                    sql_update += ",J404104 =  " & 0
                    sql_update += ",J404105 =  " & 0
                    sql_update += ",J404106 =  " & 0
                    sql_update += ",J404107 =  " & 0
                    sql_update += ",J404108 =  " & 0
                    sql_update += ",J404109 =  " & 0
                    sql_update += ",J404401 =  " & 0
                    sql_update += ",J404402 =  " & 0
                    sql_update += ",J404403 =  " & 0
                    sql_update += ",J404404 =  " & 0
                    sql_update += ",J404405 =  " & 0
                    sql_update += ",J404406 =  " & 0
                    sql_update += ",J404407 =  " & 0
                    sql_update += ",J404408 =  " & 0
                    sql_update += ",J404409 =  " & 0
                    sql_update += ",J404501 =  " & 0
                    sql_update += ",J404502 =  " & 0
                    sql_update += ",J404503 =  " & 0
                    sql_update += ",J404504 =  " & 0
                    sql_update += ",J404505 =  " & 0
                    sql_update += ",J404506 =  " & 0
                    sql_update += ",J404507 =  " & 0
                    sql_update += ",J404508 =  " & 0
                    sql_update += ",J404509 =  " & 0
                    ' PKSEQ is concatenated unquoted, so it is treated as a numeric key. The
                    ' update touches only the row just read, regardless of year or prefecture.
                    sql_update += " where PKSEQ = " & dbreader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql_update)
                End While
            End If

            ' This is reached after every selected row has been reset, including the case where
            ' zero rows were selected.
            J06005更CL2 = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name so a log shows which routine failed.
            Throw New Exception("J06005更CL2 " + ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike. It is still Nothing only if
            ' ExecuteSql2 itself threw.
            If dbreader IsNot Nothing Then
                dbreader.Dispose()
            End If
        End Try

    End Function

    '**********************************************************************
    '　処　理　名：国保データ登録（更）
    '　関数　　名：J06005更ST
    '　処理説明　：それぞれの更登録(DB)
    '　引　　数：なし
    '　戻　り　値：True：登録成功、False：登録失敗
    '　備　　考　：
    '**********************************************************************
    Public Function J06005更ST() As Boolean

        ' This follows the same reader pattern as J06005更CL2: the reader is declared Nothing so
        ' the Finally block can test it, and the result is set True only after the loop completes.
        Dim dbreader As OdbcDataReader = Nothing
        J06005更ST = False

        Dim sql As String

        '更新処理
        sql = "select "
        ' Of these columns, only HCD (for grouping) and CHKKEY (to locate the row) are read in the
        ' loop.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0040 as tb1_J0040"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0044 as tb1_J0044"
        sql += ",tb1.J0045 as tb1_J0045"
        ' There is no WHERE clause, so every row in JISY07WK is renumbered on each call.
        sql += " from JISY07WK as tb1"

        '並び順に明細№を付し、ワークDBに更新
        'J0001→J0040に変更 2020/2/7
        'J0040 → J0041に変更 2022/4/5
        sql += " order by tb1.HCD ASC ,tb1.J0041 DESC ,tb1.J0001 ASC;"

        Dim sql_update As String
        '2020/2/7　デフォの№が1
        Dim div = 0
        ' div starts at 0 and chkhcd at 0, so the first row always gets 1. A nonzero HCD takes the
        ' reset branch, and an HCD of 0 takes the Else branch, which adds 1 to 0.
        Dim chkhcd = 0

        Try
            dbreader = db.ExecuteSql2(sql)
            If dbreader.HasRows = True Then
                While dbreader.Read
                    ' This counts on the ORDER BY putting each HCD in one contiguous run. Without
                    ' that sort, a group split into two runs would restart at 1 and receive
                    ' duplicate numbers. For example, HCD values 5, 5 and 7 in order give DIV
                    ' values 1, 2 and 1.
                    If (chkhcd <> dbreader("tb1_HCD")) Then
                        ' With Option Strict Off, the reader value is converted implicitly to
                        ' Integer. A non-numeric HCD would fail the conversion and leave through
                        ' the Catch block.
                        chkhcd = dbreader("tb1_HCD")
                        div = 1

                    Else
                        div = div + 1

                    End If
                    'keyを更新
                    sql_update = "UPDATE JISY07WK SET "
                    ' The number is written unquoted, so DIV receives a numeric value.
                    sql_update += " DIV = " & " " & div.ToString
                    ' CHKKEY is matched as a quoted string and is relied on to identify one row.
                    ' Rows sharing a CHKKEY all receive whichever DIV is written last.
                    sql_update += " where CHKKEY =" & "'" & dbreader("tb1_CHKKEY") & "';"
                    db.ExecuteSql(sql_update)
                End While
            End If

            ' This is reached once every row has been numbered. An empty work table also lands
            ' here and returns True.
            J06005更ST = True
        Catch ex As Exception
            ' The inner exception is preserved, and the method name in the message separates these
            ' failures from those of J06005更CL2.
            Throw New Exception("J06005更ST " + ex.Message, ex)
        Finally
            ' The reader is released whether the numbering loop finished or threw.
            If dbreader IsNot Nothing Then
                dbreader.Dispose()
            End If
        End Try

    End Function

End Class
