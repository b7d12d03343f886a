' Recalculates the derived total columns of the selected JISY07012 rows and writes each row back
' with its own UPDATE. The selection uses the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and the db object, so these must be set before J06011更52 is called. For each row, the 3x columns
' are built from two Refer2 lookups on JISY0813 plus two seven-column sums taken from the row
' itself. The 4x columns are built the same way from JISY0814. The grand totals J5211 and J5215
' add values read from JISY07011, so they reflect whatever that table holds when this runs.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''2017.02.08　No.0030　有所見統計対応
    Public Function J06011更52(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can dispose it even when ExecuteSql2
        ' or any later step throws.
        Dim reader As OdbcDataReader = Nothing
        ' This stays False only on a path that throws, and the Catch rethrows, so a caller in
        ' practice gets either True or an exception, never False.
        Dim Kousin_ret As Boolean = False
        ' The WHERE clause appended below puts gikbn1 into the SQL as a literal. With 0, only the
        ' row for insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every insurer whose 保険者マスタ SEL is 1 for
        ' the same TCD and HCD matches. Any other value makes both branches false, so nothing is
        ' selected and the method still returns True. Both branches are also limited to HCD 300
        ' through 887, DIV 00, the year gﾈﾝﾄﾞ (quoted as text) and the prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        Dim sSQL As String = "select "
        '' ************************************************************
        '' ****    [JISY07012]所見・有所見者統計 SELECTキー項目
        '' ************************************************************
        sSQL = sSQL & " tb1.PKSEQ as tb1_PKSEQ"
        '' ------------------------------------------------------------
        '' ----    [JISY07012]所見・有所見者統計(年度)
        '' ----    [JISY07012]所見・有所見者統計(支社)
        '' ----    [JISY07012]所見・有所見者統計(本社)
        '' ----    [JISY07012]所見・有所見者統計(区分)
        '' ------------------------------------------------------------
        sSQL = sSQL & ",tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.DIV as tb1_DIV"
        sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL = sSQL & ",tb1.J3021 as tb1_J3021"
        sSQL = sSQL & ",tb1.J3031 as tb1_J3031"
        sSQL = sSQL & ",tb1.J300101 as tb1_J300101"
        sSQL = sSQL & ",tb1.J300102 as tb1_J300102"
        sSQL = sSQL & ",tb1.J300103 as tb1_J300103"
        sSQL = sSQL & ",tb1.J300104 as tb1_J300104"
        sSQL = sSQL & ",tb1.J300105 as tb1_J300105"
        sSQL = sSQL & ",tb1.J300106 as tb1_J300106"
        sSQL = sSQL & ",tb1.J300107 as tb1_J300107"
        sSQL = sSQL & ",tb1.J300201 as tb1_J300201"
        sSQL = sSQL & ",tb1.J300202 as tb1_J300202"
        sSQL = sSQL & ",tb1.J300203 as tb1_J300203"
        sSQL = sSQL & ",tb1.J300204 as tb1_J300204"
        sSQL = sSQL & ",tb1.J300205 as tb1_J300205"
        sSQL = sSQL & ",tb1.J300206 as tb1_J300206"
        sSQL = sSQL & ",tb1.J300207 as tb1_J300207"
        sSQL = sSQL & ",tb1.J300301 as tb1_J300301"
        sSQL = sSQL & ",tb1.J300302 as tb1_J300302"
        sSQL = sSQL & ",tb1.J300303 as tb1_J300303"
        sSQL = sSQL & ",tb1.J300304 as tb1_J300304"
        sSQL = sSQL & ",tb1.J300305 as tb1_J300305"
        sSQL = sSQL & ",tb1.J300306 as tb1_J300306"
        sSQL = sSQL & ",tb1.J300307 as tb1_J300307"
        sSQL = sSQL & ",tb1.J300401 as tb1_J300401"
        sSQL = sSQL & ",tb1.J300402 as tb1_J300402"
        sSQL = sSQL & ",tb1.J300403 as tb1_J300403"
        sSQL = sSQL & ",tb1.J300404 as tb1_J300404"
        sSQL = sSQL & ",tb1.J300405 as tb1_J300405"
        sSQL = sSQL & ",tb1.J300406 as tb1_J300406"
        sSQL = sSQL & ",tb1.J300407 as tb1_J300407"
        sSQL = sSQL & ",tb1.J304001 as tb1_J304001"
        sSQL = sSQL & ",tb1.J304002 as tb1_J304002"
        sSQL = sSQL & ",tb1.J304003 as tb1_J304003"
        sSQL = sSQL & ",tb1.J304004 as tb1_J304004"
        sSQL = sSQL & ",tb1.J304005 as tb1_J304005"
        sSQL = sSQL & ",tb1.J304006 as tb1_J304006"
        sSQL = sSQL & ",tb1.J304007 as tb1_J304007"
        sSQL = sSQL & ",tb1.J304101 as tb1_J304101"
        sSQL = sSQL & ",tb1.J304102 as tb1_J304102"
        sSQL = sSQL & ",tb1.J304103 as tb1_J304103"
        sSQL = sSQL & ",tb1.J304104 as tb1_J304104"
        sSQL = sSQL & ",tb1.J304105 as tb1_J304105"
        sSQL = sSQL & ",tb1.J304106 as tb1_J304106"
        sSQL = sSQL & ",tb1.J304107 as tb1_J304107"
        sSQL = sSQL & ",tb1.J304401 as tb1_J304401"
        sSQL = sSQL & ",tb1.J304402 as tb1_J304402"
        sSQL = sSQL & ",tb1.J304403 as tb1_J304403"
        sSQL = sSQL & ",tb1.J304404 as tb1_J304404"
        sSQL = sSQL & ",tb1.J304405 as tb1_J304405"
        sSQL = sSQL & ",tb1.J304406 as tb1_J304406"
        sSQL = sSQL & ",tb1.J304407 as tb1_J304407"
        sSQL = sSQL & ",tb1.J304501 as tb1_J304501"
        sSQL = sSQL & ",tb1.J304502 as tb1_J304502"
        sSQL = sSQL & ",tb1.J304503 as tb1_J304503"
        sSQL = sSQL & ",tb1.J304504 as tb1_J304504"
        sSQL = sSQL & ",tb1.J304505 as tb1_J304505"
        sSQL = sSQL & ",tb1.J304506 as tb1_J304506"
        sSQL = sSQL & ",tb1.J304507 as tb1_J304507"
        sSQL = sSQL & ",tb1.J3201 as tb1_J3201"
        sSQL = sSQL & ",tb1.J3205 as tb1_J3205"
        sSQL = sSQL & ",tb1.J3211 as tb1_J3211"
        sSQL = sSQL & ",tb1.J3215 as tb1_J3215"
        sSQL = sSQL & ",tb1.J4021 as tb1_J4021"
        sSQL = sSQL & ",tb1.J4031 as tb1_J4031"
        sSQL = sSQL & ",tb1.J400101 as tb1_J400101"
        sSQL = sSQL & ",tb1.J400102 as tb1_J400102"
        sSQL = sSQL & ",tb1.J400103 as tb1_J400103"
        sSQL = sSQL & ",tb1.J400104 as tb1_J400104"
        sSQL = sSQL & ",tb1.J400105 as tb1_J400105"
        sSQL = sSQL & ",tb1.J400106 as tb1_J400106"
        sSQL = sSQL & ",tb1.J400107 as tb1_J400107"
        sSQL = sSQL & ",tb1.J400201 as tb1_J400201"
        sSQL = sSQL & ",tb1.J400202 as tb1_J400202"
        sSQL = sSQL & ",tb1.J400203 as tb1_J400203"
        sSQL = sSQL & ",tb1.J400204 as tb1_J400204"
        sSQL = sSQL & ",tb1.J400205 as tb1_J400205"
        sSQL = sSQL & ",tb1.J400206 as tb1_J400206"
        sSQL = sSQL & ",tb1.J400207 as tb1_J400207"
        sSQL = sSQL & ",tb1.J400301 as tb1_J400301"
        sSQL = sSQL & ",tb1.J400302 as tb1_J400302"
        sSQL = sSQL & ",tb1.J400303 as tb1_J400303"
        sSQL = sSQL & ",tb1.J400304 as tb1_J400304"
        sSQL = sSQL & ",tb1.J400305 as tb1_J400305"
        sSQL = sSQL & ",tb1.J400306 as tb1_J400306"
        sSQL = sSQL & ",tb1.J400307 as tb1_J400307"
        sSQL = sSQL & ",tb1.J400401 as tb1_J400401"
        sSQL = sSQL & ",tb1.J400402 as tb1_J400402"
        sSQL = sSQL & ",tb1.J400403 as tb1_J400403"
        sSQL = sSQL & ",tb1.J400404 as tb1_J400404"
        sSQL = sSQL & ",tb1.J400405 as tb1_J400405"
        sSQL = sSQL & ",tb1.J400406 as tb1_J400406"
        sSQL = sSQL & ",tb1.J400407 as tb1_J400407"
        sSQL = sSQL & ",tb1.J404001 as tb1_J404001"
        sSQL = sSQL & ",tb1.J404002 as tb1_J404002"
        sSQL = sSQL & ",tb1.J404003 as tb1_J404003"
        sSQL = sSQL & ",tb1.J404004 as tb1_J404004"
        sSQL = sSQL & ",tb1.J404005 as tb1_J404005"
        sSQL = sSQL & ",tb1.J404006 as tb1_J404006"
        sSQL = sSQL & ",tb1.J404007 as tb1_J404007"
        sSQL = sSQL & ",tb1.J404101 as tb1_J404101"
        sSQL = sSQL & ",tb1.J404102 as tb1_J404102"
        sSQL = sSQL & ",tb1.J404103 as tb1_J404103"
        sSQL = sSQL & ",tb1.J404104 as tb1_J404104"
        sSQL = sSQL & ",tb1.J404105 as tb1_J404105"
        sSQL = sSQL & ",tb1.J404106 as tb1_J404106"
        sSQL = sSQL & ",tb1.J404107 as tb1_J404107"
        sSQL = sSQL & ",tb1.J404401 as tb1_J404401"
        sSQL = sSQL & ",tb1.J404402 as tb1_J404402"
        sSQL = sSQL & ",tb1.J404403 as tb1_J404403"
        sSQL = sSQL & ",tb1.J404404 as tb1_J404404"
        sSQL = sSQL & ",tb1.J404405 as tb1_J404405"
        sSQL = sSQL & ",tb1.J404406 as tb1_J404406"
        sSQL = sSQL & ",tb1.J404407 as tb1_J404407"
        sSQL = sSQL & ",tb1.J404501 as tb1_J404501"
        sSQL = sSQL & ",tb1.J404502 as tb1_J404502"
        sSQL = sSQL & ",tb1.J404503 as tb1_J404503"
        sSQL = sSQL & ",tb1.J404504 as tb1_J404504"
        sSQL = sSQL & ",tb1.J404505 as tb1_J404505"
        sSQL = sSQL & ",tb1.J404506 as tb1_J404506"
        sSQL = sSQL & ",tb1.J404507 as tb1_J404507"
        sSQL = sSQL & ",tb1.J4201 as tb1_J4201"
        sSQL = sSQL & ",tb1.J4205 as tb1_J4205"
        sSQL = sSQL & ",tb1.J4211 as tb1_J4211"
        sSQL = sSQL & ",tb1.J4215 as tb1_J4215"
        sSQL = sSQL & ",tb1.J5211 as tb1_J5211"
        sSQL = sSQL & ",tb1.J5215 as tb1_J5215"
        sSQL = sSQL & ",tb1.J1191 as tb1_J1191"
        sSQL = sSQL & ",tb1.J2191 as tb1_J2191"
        sSQL = sSQL & ",tb1.J3191 as tb1_J3191"
        sSQL = sSQL & ",tb1.J4191 as tb1_J4191"
        sSQL = sSQL & ",tb1.J5191 as tb1_J5191"

        '' ************************************************************
        '' ****    [JISY07012]所見・有所見者統計 FROM
        '' ************************************************************
        sSQL = sSQL & " from JISY07012 as tb1"
        '' ************************************************************
        '' ****    [JISY07012]所見・有所見者統計 WHERE
        '' ************************************************************
        '' ------------------------------------------------------------
        '' ----    [JISY07012]所見・有所見者統計(年度)
        '' ----    [JISY07012]所見・有所見者統計(支社)
        '' ----    [JISY07012]所見・有所見者統計(本社)
        '' ------------------------------------------------------------
        sSQL = sSQL & "  where" _
        & " tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
        & " " & " and " _
        & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
        & " " & " and " _
        & " " & "(" _
        & "(" _
        & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
        & " " & " and " _
        & "  " & gikbn1.ToString() & "" & " = 0)" _
        & " or " _
        & "(" _
        & " " & "(" _
        & "select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD" _
        & ")  = 1" _
        & " " & " and " _
        & "  " & gikbn1.ToString() & "" _
        & "= 1)" _
        & ")" _
        & " " & " and " _
        & " tb1.HCD between 300 and 887" _
        & " " & " and " _
        & " tb1.DIV = 00 "

        ' Each selected row is handled in turn: its derived values are computed, then an UPDATE
        ' keyed on that row's PKSEQ is built and executed before the next row is read.
        Try
            '' SQL文の実行
            reader = db.ExecuteSql2(sSQL)
            ' When no row matches, the loop is skipped and the method still reports success.
            If reader.HasRows Then
                '' 検索結果を取得
                Do While reader.Read

                    Dim nendo As Date = reader("tb1_NENDO")

                    ' **************************************************************************************************************
                    ' *    回収件数を取得
                    ' **************************************************************************************************************

                    Dim J3021 As Decimal = Refer2("JISY0813",
                        "J0011-J0015+J0071-J0075+J0171-J0175",
                        "NENDO = " & "'" & reader("tb1_NENDO") & "'" & " And " &
                    "TCD" & " = " & reader("tb1_TCD") & " And " &
                    "HCD" & " = " & reader("tb1_HCD"),
                        ""
                    )
                    ' Uses the same key condition as the J3021 lookup: the year quoted as text,
                    ' with TCD and HCD taken from the current row. It passes a different column
                    ' expression to Refer2 on JISY0813, and, unlike the JISY07011 lookups further
                    ' down, adds no DIV condition.
                    Dim J3031 As Decimal = Refer2("JISY0813",
                        "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                        "NENDO = " & "'" & reader("tb1_NENDO") & "'" & " And " &
                    "TCD" & " = " & reader("tb1_TCD") & " And " &
                    "HCD" & " = " & reader("tb1_HCD"),
                        ""
                    )
                    ' Option Strict Off lets each reader value convert implicitly to Decimal. A
                    ' NULL column would fail that conversion, and the error would surface as the
                    ' wrapped exception from the Catch below.
                    Dim wJ304101 As Decimal = reader("tb1_J304101") ' 項目"J304101 [有所見者数]"の値を取得
                    Dim wJ304102 As Decimal = reader("tb1_J304102") ' 項目"J304102 [有所見者数]"の値を取得
                    Dim wJ304103 As Decimal = reader("tb1_J304103") ' 項目"J304103 [有所見者数]"の値を取得
                    Dim wJ304104 As Decimal = reader("tb1_J304104") ' 項目"J304104 [有所見者数]"の値を取得
                    Dim wJ304105 As Decimal = reader("tb1_J304105") ' 項目"J304105 [有所見者数]"の値を取得
                    Dim wJ304106 As Decimal = reader("tb1_J304106") ' 項目"J304106 [有所見者数]"の値を取得
                    Dim wJ304107 As Decimal = reader("tb1_J304107") ' 項目"J304107 [有所見者数]"の値を取得
                    Dim wJ304501 As Decimal = reader("tb1_J304501") ' 項目"J304501 [有所見者数]"の値を取得
                    Dim wJ304502 As Decimal = reader("tb1_J304502") ' 項目"J304502 [有所見者数]"の値を取得
                    Dim wJ304503 As Decimal = reader("tb1_J304503") ' 項目"J304503 [有所見者数]"の値を取得
                    Dim wJ304504 As Decimal = reader("tb1_J304504") ' 項目"J304504 [有所見者数]"の値を取得
                    Dim wJ304505 As Decimal = reader("tb1_J304505") ' 項目"J304505 [有所見者数]"の値を取得
                    Dim wJ304506 As Decimal = reader("tb1_J304506") ' 項目"J304506 [有所見者数]"の値を取得
                    Dim wJ304507 As Decimal = reader("tb1_J304507") ' 項目"J304507 [有所見者数]"の値を取得

                    ' J3201 is the sum of the seven J30410x columns, for example 1+0+2+0+0+3+1 =
                    ' 7. J3205 below does the same for the J30450x columns.
                    Dim J3201 As Decimal = wJ304101 + wJ304102 + wJ304103 + wJ304104 + wJ304105 + wJ304106 + wJ304107
                    Dim J3205 As Decimal = wJ304501 + wJ304502 + wJ304503 + wJ304504 + wJ304505 + wJ304506 + wJ304507
                    ' wJ3211 adds the two JISY0813 lookups to J3201: for example J3021 = 10, J3031
                    ' = 5 and J3201 = 7 give 22. wJ3215 pairs the same two lookups with J3205
                    ' instead.
                    Dim wJ3211 As Decimal = J3021 + J3031 + J3201
                    Dim wJ3215 As Decimal = J3021 + J3031 + J3205
                    ' The 4x group repeats the 3x calculation with JISY0814 in place of JISY0813,
                    ' using the same column expressions and the same key condition.
                    Dim J4021 As Decimal = Refer2("JISY0814",
                        "J0011-J0015+J0071-J0075+J0171-J0175",
                        "NENDO = " & "'" & reader("tb1_NENDO") & "'" & " And " &
                    "TCD" & " = " & reader("tb1_TCD") & " And " &
                    "HCD" & " = " & reader("tb1_HCD"),
                        ""
                    )
                    ' Mirrors J3031, reading from JISY0814 instead, so J4031 and J3031 differ only
                    ' by the source table.
                    Dim J4031 As Decimal = Refer2("JISY0814",
                        "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                        "NENDO = " & "'" & reader("tb1_NENDO") & "'" & " And " &
                    "TCD" & " = " & reader("tb1_TCD") & " And " &
                    "HCD" & " = " & reader("tb1_HCD"),
                        ""
                    )
                    Dim wJ404101 As Decimal = reader("tb1_J404101") ' 項目"J404101 [有所見者数]"の値を取得
                    Dim wJ404102 As Decimal = reader("tb1_J404102") ' 項目"J404102 [有所見者数]"の値を取得
                    Dim wJ404103 As Decimal = reader("tb1_J404103") ' 項目"J404103 [有所見者数]"の値を取得
                    Dim wJ404104 As Decimal = reader("tb1_J404104") ' 項目"J404104 [有所見者数]"の値を取得
                    Dim wJ404105 As Decimal = reader("tb1_J404105") ' 項目"J404105 [有所見者数]"の値を取得
                    Dim wJ404106 As Decimal = reader("tb1_J404106") ' 項目"J404106 [有所見者数]"の値を取得
                    Dim wJ404107 As Decimal = reader("tb1_J404107") ' 項目"J404107 [有所見者数]"の値を取得
                    Dim wJ404501 As Decimal = reader("tb1_J404501") ' 項目"J404501 [有所見者数]"の値を取得
                    Dim wJ404502 As Decimal = reader("tb1_J404502") ' 項目"J404502 [有所見者数]"の値を取得
                    Dim wJ404503 As Decimal = reader("tb1_J404503") ' 項目"J404503 [有所見者数]"の値を取得
                    Dim wJ404504 As Decimal = reader("tb1_J404504") ' 項目"J404504 [有所見者数]"の値を取得
                    Dim wJ404505 As Decimal = reader("tb1_J404505") ' 項目"J404505 [有所見者数]"の値を取得
                    Dim wJ404506 As Decimal = reader("tb1_J404506") ' 項目"J404506 [有所見者数]"の値を取得
                    Dim wJ404507 As Decimal = reader("tb1_J404507") ' 項目"J404507 [有所見者数]"の値を取得

                    ' J4201 and J4205 sum the J40410x and J40450x columns in the same way that
                    ' J3201 and J3205 sum their 3x counterparts.
                    Dim J4201 As Decimal = wJ404101 + wJ404102 + wJ404103 + wJ404104 + wJ404105 + wJ404106 + wJ404107
                    Dim J4205 As Decimal = wJ404501 + wJ404502 + wJ404503 + wJ404504 + wJ404505 + wJ404506 + wJ404507
                    ' As with wJ3211, for example J4021 = 8, J4031 = 4 and J4201 = 6 give wJ4211 =
                    ' 18. wJ4215 uses J4205 instead.
                    Dim wJ4211 As Decimal = J4021 + J4031 + J4201
                    Dim wJ4215 As Decimal = J4021 + J4031 + J4205
                    ' The four 191 values are not recalculated. They are written back unchanged so
                    ' that J5191 can be rebuilt from them.
                    Dim wJ1191 As Decimal = reader("tb1_J1191") ' (直接入力)
                    Dim wJ2191 As Decimal = reader("tb1_J2191") ' (直接入力)
                    Dim wJ3191 As Decimal = reader("tb1_J3191") ' (直接入力)
                    Dim wJ4191 As Decimal = reader("tb1_J4191") ' (直接入力)
                    ' *** UPDATE 文作成 START
                    sSQL = "UPDATE JISY07012 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read from this
                    ' same row, so the keys keep their current values. NENDO and CHKKEY are quoted
                    ' as text, while the other three are written as bare values.
                    sSQL += " NENDO =  " & "'" & reader("tb1_NENDO") & "'"
                    sSQL += "," _
                    & "TCD =  " & reader("tb1_TCD")
                    sSQL += "," _
                    & "HCD =  " & reader("tb1_HCD")
                    sSQL += "," _
                    & "DIV =  " & reader("tb1_DIV")
                    sSQL += "," _
                    & "CHKKEY =  " & "'" & reader("tb1_CHKKEY") & "'"

                    ' ************************************************************************************************************
                    ' *    回収件数を更新
                    ' ************************************************************************************************************
                    sSQL += ",J3021 =  " & J3021
                    ' Each computed Decimal is joined into the SET list through implicit string
                    ' conversion, in the same order the values were computed above.
                    sSQL += ",J3031 =  " & J3031
                    sSQL += ",J3201 =  " & J3201
                    sSQL += ",J3205 =  " & J3205
                    sSQL += ",J3211 =  " & wJ3211
                    sSQL += ",J3215 =  " & wJ3215
                    sSQL += ",J4021 =  " & J4021
                    sSQL += ",J4031 =  " & J4031
                    sSQL += ",J4201 =  " & J4201
                    sSQL += ",J4205 =  " & J4205
                    sSQL += ",J4211 =  " & wJ4211
                    sSQL += ",J4215 =  " & wJ4215

                    ' **************************************************************************************************************
                    ' *   集計-計の項目
                    ' **************************************************************************************************************

                    Dim J5201 As Decimal = Refer2("JISY07011",
                        "J1211+J2211",
                        "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 00",
                        ""
                    )
                    ' J5211 is the grand total: J1211+J2211 from JISY07011 for the same year,
                    ' prefecture, insurer and DIV 00, plus wJ3211 and wJ4211. For example 40 + 22
                    ' + 18 = 80.
                    sSQL += ",J5211 =  " & (J5201 + wJ3211 + wJ4211)
                    ' J5205 takes J1215+J2215 under the same condition and feeds J5215 in the same
                    ' way that J5201 feeds J5211.
                    Dim J5205 As Decimal = Refer2("JISY07011",
                        "J1215+J2215",
                        "NENDO = '" & reader("tb1_NENDO") & "' And TCD = " & reader("tb1_TCD") & " And HCD = " & reader("tb1_HCD") & " And DIV = 00",
                        ""
                    )
                    ' For example, J5205 = 35, wJ3215 = 20 and wJ4215 = 16 give J5215 = 71.
                    sSQL += ",J5215 =  " & (J5205 + wJ3215 + wJ4215)
                    sSQL += ",J1191 =  " & wJ1191
                    sSQL += ",J2191 =  " & wJ2191
                    sSQL += ",J3191 =  " & wJ3191
                    sSQL += ",J4191 =  " & wJ4191
                    ' J5191 is the sum of the four directly entered values, for example 3+0+2+1 =
                    ' 6. The statement is then closed with a WHERE on the row's PKSEQ, so each
                    ' UPDATE touches only the row it was built from.
                    sSQL += ",J5191 =  " & (wJ1191 + wJ2191 + wJ3191 + wJ4191)
                    ' *** UPDATE 文作成 END
                    sSQL += " where" _
                    & " PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' *** UPDATE 文の実行
                    db.ExecuteSql(sSQL)
                Loop
            End If
            '' 正常処理
            Kousin_ret = True
        Catch ex As Exception
            ' Adds the method name in front of the message and keeps the original error as
            ' InnerException, so the caller can tell which routine failed.
            Throw New Exception("J06011更52 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The reader is Nothing here only if ExecuteSql2
            ' threw before its result was assigned.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so the value returned here is always True.
        Return Kousin_ret
    End Function

End Class
