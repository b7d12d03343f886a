' Recomputes six total columns in JISY07011 from their breakdown columns, one row at a time, for
' the rows picked by fiscal year, prefecture, insurer and the gikbn1 mode. A select on the values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ feeds a forward-only ODBC reader from db.ExecuteSql2. For
' each row read, nine breakdown values per group are summed and written back with an UPDATE run
' through db.ExecuteSql while the reader is still open. Option Strict Off lets the Object values
' from the reader be assigned to Decimal and Date variables and concatenated into SQL text without
' explicit conversions.
Option Strict Off
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '共済合算１ 2023/05/30
    '************************************************************************************************
    '* 機能説明   J060113Z    ： 共済合算１データ更新作成
    '* 備考       事業所情報の併用被保険者合算区分から共済合算１データを更新する。
    '* 引数       ：IN  （PGM固有引数）
    '*            ：
    '*            ：
    '* 戻り値     ：共済合算１データ更新作成（完了=true ｴﾗｰ=false)
    '* --------------------------------------------------------------------------------
    '* 作成・更新 ：2023/05/30
    '************************************************************************************************
    Public Function J060113Z更51(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before something failed.
        Dim OdbcRead As System.Data.Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the loop has finished; an exception skips that assignment.
        Dim ret As Boolean = False
        Dim ExecSQL As String = ""
        ' Rebuilt from scratch for each row, because the first assignment in the loop replaces its
        ' whole text, so no SQL from the previous row carries over.
        Dim UpdSQL As String = ""

        ' Every column gets a tb1_ alias, and the loop reads fields only by these aliases, so
        ' renaming an alias here requires the same change in the matching OdbcRead lookup.
        ExecSQL = "select "
        ExecSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        ExecSQL &= ",tb1.NENDO as tb1_NENDO"
        ExecSQL &= ",tb1.TUKI as tb1_TUKI"
        ExecSQL &= ",tb1.TCD as tb1_TCD"
        ExecSQL &= ",tb1.HCD as tb1_HCD"
        ExecSQL &= ",tb1.DIV as tb1_DIV"
        ExecSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ExecSQL &= ",tb1.J200101 as tb1_J200101"
        ExecSQL &= ",tb1.J200102 as tb1_J200102"
        ExecSQL &= ",tb1.J200103 as tb1_J200103"
        ExecSQL &= ",tb1.J200104 as tb1_J200104"
        ExecSQL &= ",tb1.J200105 as tb1_J200105"
        ExecSQL &= ",tb1.J200106 as tb1_J200106"
        ExecSQL &= ",tb1.J200107 as tb1_J200107"
        ExecSQL &= ",tb1.J200108 as tb1_J200108"
        ExecSQL &= ",tb1.J200109 as tb1_J200109"
        ExecSQL &= ",tb1.J200201 as tb1_J200201"
        ExecSQL &= ",tb1.J200202 as tb1_J200202"
        ExecSQL &= ",tb1.J200203 as tb1_J200203"
        ExecSQL &= ",tb1.J200204 as tb1_J200204"
        ExecSQL &= ",tb1.J200205 as tb1_J200205"
        ExecSQL &= ",tb1.J200206 as tb1_J200206"
        ExecSQL &= ",tb1.J200207 as tb1_J200207"
        ExecSQL &= ",tb1.J200208 as tb1_J200208"
        ExecSQL &= ",tb1.J200209 as tb1_J200209"
        ExecSQL &= ",tb1.J200301 as tb1_J200301"
        ExecSQL &= ",tb1.J200302 as tb1_J200302"
        ExecSQL &= ",tb1.J200303 as tb1_J200303"
        ExecSQL &= ",tb1.J200304 as tb1_J200304"
        ExecSQL &= ",tb1.J200305 as tb1_J200305"
        ExecSQL &= ",tb1.J200306 as tb1_J200306"
        ExecSQL &= ",tb1.J200307 as tb1_J200307"
        ExecSQL &= ",tb1.J200308 as tb1_J200308"
        ExecSQL &= ",tb1.J200309 as tb1_J200309"
        ExecSQL &= ",tb1.J200401 as tb1_J200401"
        ExecSQL &= ",tb1.J200402 as tb1_J200402"
        ExecSQL &= ",tb1.J200403 as tb1_J200403"
        ExecSQL &= ",tb1.J200404 as tb1_J200404"
        ExecSQL &= ",tb1.J200405 as tb1_J200405"
        ExecSQL &= ",tb1.J200406 as tb1_J200406"
        ExecSQL &= ",tb1.J200407 as tb1_J200407"
        ExecSQL &= ",tb1.J200408 as tb1_J200408"
        ExecSQL &= ",tb1.J200409 as tb1_J200409"
        ExecSQL &= ",tb1.J204001 as tb1_J204001"
        ExecSQL &= ",tb1.J204002 as tb1_J204002"
        ExecSQL &= ",tb1.J204003 as tb1_J204003"
        ExecSQL &= ",tb1.J204004 as tb1_J204004"
        ExecSQL &= ",tb1.J204005 as tb1_J204005"
        ExecSQL &= ",tb1.J204006 as tb1_J204006"
        ExecSQL &= ",tb1.J204007 as tb1_J204007"
        ExecSQL &= ",tb1.J204008 as tb1_J204008"
        ExecSQL &= ",tb1.J204009 as tb1_J204009"
        ExecSQL &= ",tb1.J204101 as tb1_J204101"
        ExecSQL &= ",tb1.J204102 as tb1_J204102"
        ExecSQL &= ",tb1.J204103 as tb1_J204103"
        ExecSQL &= ",tb1.J204104 as tb1_J204104"
        ExecSQL &= ",tb1.J204105 as tb1_J204105"
        ExecSQL &= ",tb1.J204106 as tb1_J204106"
        ExecSQL &= ",tb1.J204107 as tb1_J204107"
        ExecSQL &= ",tb1.J204108 as tb1_J204108"
        ExecSQL &= ",tb1.J204109 as tb1_J204109"
        ExecSQL &= ",tb1.J204401 as tb1_J204401"
        ExecSQL &= ",tb1.J204402 as tb1_J204402"
        ExecSQL &= ",tb1.J204403 as tb1_J204403"
        ExecSQL &= ",tb1.J204404 as tb1_J204404"
        ExecSQL &= ",tb1.J204405 as tb1_J204405"
        ExecSQL &= ",tb1.J204406 as tb1_J204406"
        ExecSQL &= ",tb1.J204407 as tb1_J204407"
        ExecSQL &= ",tb1.J204408 as tb1_J204408"
        ExecSQL &= ",tb1.J204409 as tb1_J204409"
        ExecSQL &= ",tb1.J204501 as tb1_J204501"
        ExecSQL &= ",tb1.J204502 as tb1_J204502"
        ExecSQL &= ",tb1.J204503 as tb1_J204503"
        ExecSQL &= ",tb1.J204504 as tb1_J204504"
        ExecSQL &= ",tb1.J204505 as tb1_J204505"
        ExecSQL &= ",tb1.J204506 as tb1_J204506"
        ExecSQL &= ",tb1.J204507 as tb1_J204507"
        ExecSQL &= ",tb1.J204508 as tb1_J204508"
        ExecSQL &= ",tb1.J204509 as tb1_J204509"
        ' The current totals are selected too, but the UPDATE replaces them with new sums instead
        ' of adjusting the values read here.
        ExecSQL &= ",tb1.J2201 as tb1_J2201"
        ExecSQL &= ",tb1.J2205 as tb1_J2205"
        ExecSQL &= ",tb1.J234101 as tb1_J234101"
        ExecSQL &= ",tb1.J234102 as tb1_J234102"
        ExecSQL &= ",tb1.J234103 as tb1_J234103"
        ExecSQL &= ",tb1.J234104 as tb1_J234104"
        ExecSQL &= ",tb1.J234105 as tb1_J234105"
        ExecSQL &= ",tb1.J234106 as tb1_J234106"
        ExecSQL &= ",tb1.J234107 as tb1_J234107"
        ExecSQL &= ",tb1.J234108 as tb1_J234108"
        ExecSQL &= ",tb1.J234109 as tb1_J234109"
        ExecSQL &= ",tb1.J234501 as tb1_J234501"
        ExecSQL &= ",tb1.J234502 as tb1_J234502"
        ExecSQL &= ",tb1.J234503 as tb1_J234503"
        ExecSQL &= ",tb1.J234504 as tb1_J234504"
        ExecSQL &= ",tb1.J234505 as tb1_J234505"
        ExecSQL &= ",tb1.J234506 as tb1_J234506"
        ExecSQL &= ",tb1.J234507 as tb1_J234507"
        ExecSQL &= ",tb1.J234508 as tb1_J234508"
        ExecSQL &= ",tb1.J234509 as tb1_J234509"
        ExecSQL &= ",tb1.J2501 as tb1_J2501"
        ExecSQL &= ",tb1.J2505 as tb1_J2505"
        ExecSQL &= ",tb1.J264101 as tb1_J264101"
        ExecSQL &= ",tb1.J264102 as tb1_J264102"
        ExecSQL &= ",tb1.J264103 as tb1_J264103"
        ExecSQL &= ",tb1.J264104 as tb1_J264104"
        ExecSQL &= ",tb1.J264105 as tb1_J264105"
        ExecSQL &= ",tb1.J264106 as tb1_J264106"
        ExecSQL &= ",tb1.J264107 as tb1_J264107"
        ExecSQL &= ",tb1.J264108 as tb1_J264108"
        ExecSQL &= ",tb1.J264109 as tb1_J264109"
        ExecSQL &= ",tb1.J264501 as tb1_J264501"
        ExecSQL &= ",tb1.J264502 as tb1_J264502"
        ExecSQL &= ",tb1.J264503 as tb1_J264503"
        ExecSQL &= ",tb1.J264504 as tb1_J264504"
        ExecSQL &= ",tb1.J264505 as tb1_J264505"
        ExecSQL &= ",tb1.J264506 as tb1_J264506"
        ExecSQL &= ",tb1.J264507 as tb1_J264507"
        ExecSQL &= ",tb1.J264508 as tb1_J264508"
        ExecSQL &= ",tb1.J264509 as tb1_J264509"
        ExecSQL &= ",tb1.J2801 as tb1_J2801"
        ExecSQL &= ",tb1.J2805 as tb1_J2805"
        ' The tb1 alias is needed because the subquery in the where clause refers to tb1.TCD and
        ' tb1.HCD of the outer row.
        ExecSQL &= " from JISY07011 as tb1"
        ' gikbn1 = 0 covers only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 covers every insurer whose
        ' 保険者マスタ row has SEL = 1. Any other value matches no row. The HCD range 300 to 887 and DIV
        ' = 10 apply in both modes, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range updates nothing.
        ExecSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                 & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                 & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" _
                 & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                 & "  and  tb1.HCD between 300 and 887 " _
                 & " and  tb1.DIV = 10 "
        ' NENDO is compared as a quoted literal, while TCD and HCD are numeric and unquoted. In
        ' mode 1, a row with no 保険者マスタ match makes the subquery NULL, so the row is left out. A
        ' pair with more than one master row is a scalar subquery error in standard SQL and would
        ' surface here as an exception. This function opens no transaction, so whether updates
        ' already run for earlier rows survive a later failure depends on db.
        Try
            'ｴｸｽﾋﾟｱ追加対応
            OdbcRead = db.ExecuteSql2(ExecSQL)

            ' When no row matches, nothing is updated and the function still returns True.
            If OdbcRead.HasRows Then
                ' Read moves to the next row and returns False after the last one. Each UPDATE
                ' runs while this reader is still open, so db.ExecuteSql has to be able to run
                ' alongside it.
                Do Until OdbcRead.Read() = False
                    Dim tb1_NENDO As Date
                    ' With Option Strict Off the Object converts to Date implicitly; a value that
                    ' cannot convert throws and ends the loop at this row. The UPDATE below writes
                    ' NENDO from the reader value itself, not from this variable.
                    tb1_NENDO = OdbcRead("tb1_NENDO")
                    '被保険者、家族
                    Dim J2201ZNS(9) As Decimal
                    ' A NULL column cannot be assigned to a Decimal. It raises an exception that
                    ' ends the loop at that row.
                    J2201ZNS(0) = OdbcRead("tb1_J204101")
                    J2201ZNS(1) = OdbcRead("tb1_J204102")
                    J2201ZNS(2) = OdbcRead("tb1_J204103")
                    J2201ZNS(3) = OdbcRead("tb1_J204104")
                    J2201ZNS(4) = OdbcRead("tb1_J204105")
                    J2201ZNS(5) = OdbcRead("tb1_J204106")
                    J2201ZNS(6) = OdbcRead("tb1_J204107")
                    J2201ZNS(7) = OdbcRead("tb1_J204108")
                    J2201ZNS(8) = OdbcRead("tb1_J204109")

                    ' Dim X(9) in VB gives ten elements, indexes 0 to 9. Only 0 to 8 are filled,
                    ' so index 9 keeps the Decimal default of 0.
                    Dim J2205ZNS(9) As Decimal
                    J2205ZNS(0) = OdbcRead("tb1_J204501")
                    J2205ZNS(1) = OdbcRead("tb1_J204502")
                    J2205ZNS(2) = OdbcRead("tb1_J204503")
                    J2205ZNS(3) = OdbcRead("tb1_J204504")
                    J2205ZNS(4) = OdbcRead("tb1_J204505")
                    J2205ZNS(5) = OdbcRead("tb1_J204506")
                    J2205ZNS(6) = OdbcRead("tb1_J204507")
                    J2205ZNS(7) = OdbcRead("tb1_J204508")
                    J2205ZNS(8) = OdbcRead("tb1_J204509")

                    '特別療養費更生
                    Dim J2501ZNS(9) As Decimal
                    ' Each array is declared inside the loop, so it starts at zeros on every row
                    ' and no values leak from the row before.
                    J2501ZNS(0) = OdbcRead("tb1_J234101")
                    J2501ZNS(1) = OdbcRead("tb1_J234102")
                    J2501ZNS(2) = OdbcRead("tb1_J234103")
                    J2501ZNS(3) = OdbcRead("tb1_J234104")
                    J2501ZNS(4) = OdbcRead("tb1_J234105")
                    J2501ZNS(5) = OdbcRead("tb1_J234106")
                    J2501ZNS(6) = OdbcRead("tb1_J234107")
                    J2501ZNS(7) = OdbcRead("tb1_J234108")
                    J2501ZNS(8) = OdbcRead("tb1_J234109")

                    Dim J2505ZNS(9) As Decimal
                    J2505ZNS(0) = OdbcRead("tb1_J234501")
                    J2505ZNS(1) = OdbcRead("tb1_J234502")
                    J2505ZNS(2) = OdbcRead("tb1_J234503")
                    J2505ZNS(3) = OdbcRead("tb1_J234504")
                    J2505ZNS(4) = OdbcRead("tb1_J234505")
                    J2505ZNS(5) = OdbcRead("tb1_J234506")
                    J2505ZNS(6) = OdbcRead("tb1_J234507")
                    J2505ZNS(7) = OdbcRead("tb1_J234508")
                    J2505ZNS(8) = OdbcRead("tb1_J234509")

                    '（振り替え分）
                    Dim J2801ZNS(9) As Decimal
                    ' The J2801 and J2805 groups are filled from the J2641xx and J2645xx columns
                    ' in the same index order, so index n holds the column ending in n+1.
                    J2801ZNS(0) = OdbcRead("tb1_J264101")
                    J2801ZNS(1) = OdbcRead("tb1_J264102")
                    J2801ZNS(2) = OdbcRead("tb1_J264103")
                    J2801ZNS(3) = OdbcRead("tb1_J264104")
                    J2801ZNS(4) = OdbcRead("tb1_J264105")
                    J2801ZNS(5) = OdbcRead("tb1_J264106")
                    J2801ZNS(6) = OdbcRead("tb1_J264107")
                    J2801ZNS(7) = OdbcRead("tb1_J264108")
                    J2801ZNS(8) = OdbcRead("tb1_J264109")

                    Dim J2805ZNS(9) As Decimal
                    J2805ZNS(0) = OdbcRead("tb1_J264501")
                    J2805ZNS(1) = OdbcRead("tb1_J264502")
                    J2805ZNS(2) = OdbcRead("tb1_J264503")
                    J2805ZNS(3) = OdbcRead("tb1_J264504")
                    J2805ZNS(4) = OdbcRead("tb1_J264505")
                    J2805ZNS(5) = OdbcRead("tb1_J264506")
                    J2805ZNS(6) = OdbcRead("tb1_J264507")
                    J2805ZNS(7) = OdbcRead("tb1_J264508")
                    J2805ZNS(8) = OdbcRead("tb1_J264509")

                    ' The totals are not taken from same-named columns. J2201 is the sum of
                    ' J204101 to J204109, J2205 of J204501 to J204509, J2501 of J234101 to
                    ' J234109, J2505 of J234501 to J234509, J2801 of J264101 to J264109, and J2805
                    ' of J264501 to J264509.
                    UpdSQL = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they keep their values. The row is found by PKSEQ, and only the six
                    ' totals change.
                    UpdSQL += " NENDO =  '" & OdbcRead("tb1_NENDO") & "'"
                    ' TCD, HCD and DIV are appended without quotes and NENDO and CHKKEY inside
                    ' quotes, matching how the where clause above compares these columns. Each
                    ' reader value is turned into text by implicit conversion.
                    UpdSQL += ",TCD =  " & OdbcRead("tb1_TCD")
                    UpdSQL += ",HCD =  " & OdbcRead("tb1_HCD")
                    UpdSQL += ",DIV =  " & OdbcRead("tb1_DIV")
                    UpdSQL += ",CHKKEY =  '" & OdbcRead("tb1_CHKKEY") & "'"
                    ' VB evaluates + before &, so the nine Decimal breakdown values are summed
                    ' first and then appended to the SQL text. For example, J204101 = 1200,
                    ' J204102 = 300 and the other seven at 0 give J2201 = 1500. Only indexes 0 to
                    ' 8 are summed.
                    UpdSQL += ",J2201 =  " & J2201ZNS(0) + J2201ZNS(1) + J2201ZNS(2) + J2201ZNS(3) + J2201ZNS(4) + J2201ZNS(5) + J2201ZNS(6) + J2201ZNS(7) + J2201ZNS(8)
                    ' Decimal addition is exact. A sum beyond the Decimal range would raise an
                    ' OverflowException, which the Catch below wraps. For example, J204501 = 500
                    ' and J204505 = 250 with the rest at 0 give J2205 = 750.
                    UpdSQL += ",J2205 =  " & J2205ZNS(0) + J2205ZNS(1) + J2205ZNS(2) + J2205ZNS(3) + J2205ZNS(4) + J2205ZNS(5) + J2205ZNS(6) + J2205ZNS(7) + J2205ZNS(8)
                    ' J2501 takes the J2341xx group. For example, J234103 = 4000 and J234107 =
                    ' 1000 give J2501 = 5000.
                    UpdSQL += ",J2501 =  " & J2501ZNS(0) + J2501ZNS(1) + J2501ZNS(2) + J2501ZNS(3) + J2501ZNS(4) + J2501ZNS(5) + J2501ZNS(6) + J2501ZNS(7) + J2501ZNS(8)
                    UpdSQL += ",J2505 =  " & J2505ZNS(0) + J2505ZNS(1) + J2505ZNS(2) + J2505ZNS(3) + J2505ZNS(4) + J2505ZNS(5) + J2505ZNS(6) + J2505ZNS(7) + J2505ZNS(8)
                    ' J2801 and J2805 follow the same pattern using the J2641xx and J2645xx
                    ' groups.
                    UpdSQL += ",J2801 =  " & J2801ZNS(0) + J2801ZNS(1) + J2801ZNS(2) + J2801ZNS(3) + J2801ZNS(4) + J2801ZNS(5) + J2801ZNS(6) + J2801ZNS(7) + J2801ZNS(8)
                    UpdSQL += ",J2805 =  " & J2805ZNS(0) + J2805ZNS(1) + J2805ZNS(2) + J2805ZNS(3) + J2805ZNS(4) + J2805ZNS(5) + J2805ZNS(6) + J2805ZNS(7) + J2805ZNS(8)
                    ' Keying on the PKSEQ just read ties each UPDATE to the current reader row.
                    ' The trailing semicolon is part of the statement text sent to db.ExecuteSql.
                    UpdSQL += " where PKSEQ = " & OdbcRead("tb1_PKSEQ") & ";"

                    '回数、負担額…内訳検索対象外のため削除

                    db.ExecuteSql(UpdSQL)

                Loop
            End If
            ' Reached only when the select and every per-row update have completed without an
            ' exception, including the case where no row matched.
            ret = True
        Catch ex As Exception
            ' The message is prefixed with the function name and the cause is kept as the inner
            ' exception. Failures therefore reach the caller as an exception, and the function
            ' never returns False.
            Throw New Exception("J060113Z更51 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an update
            ' throws.
            If OdbcRead IsNot Nothing Then OdbcRead.Dispose()
        End Try
        ' Since the Catch always rethrows, control only gets here after the assignment above, so
        ' the value returned is True.
        Return ret
    End Function

End Class
