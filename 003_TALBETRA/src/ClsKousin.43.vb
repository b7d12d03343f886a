' Resets a fixed set of J-numbered columns in JISY07012 for the rows that match NENDO = gﾈﾝﾄﾞ and
' TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with DIV 9 and HCD from 300 to 887. J060113更CL2 first builds one SELECT
' whose HCD rule depends on its gikbn1 argument. It then walks the returned rows and builds and
' runs one UPDATE per row, keyed on that row's PKSEQ. The J3001–J3004, J3040 and matching J40
' groups are set to an empty string and the remaining groups to 0, while the key columns are
' written back with the values just read. The shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' are pasted into the query, so they must hold the intended values before the call.
Partial Public Class ClsKousin

  '*****************************************************************************************
  '　機能      : データ更新（ＣＬ２）
  '　返り値    : 正常終了=true 以上=false
  '*****************************************************************************************
  Public Function J060113更CL2(ByVal gikbn1 As Integer) As Boolean
    ' SELECTSQL is built once for the whole run, while UPDATESQL is rebuilt for every row the
    ' query returns.
    Dim SELECTSQL As String
    Dim UPDATESQL As String
    ' dr starts as Nothing so the Finally block can tell whether a reader was ever assigned; if
    ' the query call throws, dr stays Nothing and Dispose is skipped.
    Dim dr As Odbc.OdbcDataReader = Nothing

    ' The result is only ever replaced by True, or the method leaves through the rethrow in Catch,
    ' so a caller sees True or an exception and never this False.
    J060113更CL2 = False

    ' Each selected column gets a tb1_ alias, and the loop below looks fields up by these alias
    ' names (tb1_PKSEQ, tb1_NENDO and so on), so renaming an alias here means changing the
    ' matching dr("tb1_...") lookup as well.
    SELECTSQL = "select "
    SELECTSQL = SELECTSQL & " tb1.PKSEQ as tb1_PKSEQ"
    SELECTSQL = SELECTSQL & ",tb1.NENDO as tb1_NENDO"
    SELECTSQL = SELECTSQL & ",tb1.TUKI as tb1_TUKI"
    SELECTSQL = SELECTSQL & ",tb1.TCD as tb1_TCD"
    SELECTSQL = SELECTSQL & ",tb1.HCD as tb1_HCD"
    SELECTSQL = SELECTSQL & ",tb1.DIV as tb1_DIV"
    SELECTSQL = SELECTSQL & ",tb1.CHKKEY as tb1_CHKKEY"
    SELECTSQL = SELECTSQL & ",tb1.J300101 as tb1_J300101"
    SELECTSQL = SELECTSQL & ",tb1.J300102 as tb1_J300102"
    SELECTSQL = SELECTSQL & ",tb1.J300103 as tb1_J300103"
    SELECTSQL = SELECTSQL & ",tb1.J300104 as tb1_J300104"
    SELECTSQL = SELECTSQL & ",tb1.J300105 as tb1_J300105"
    SELECTSQL = SELECTSQL & ",tb1.J300106 as tb1_J300106"
    SELECTSQL = SELECTSQL & ",tb1.J300107 as tb1_J300107"
    SELECTSQL = SELECTSQL & ",tb1.J300201 as tb1_J300201"
    SELECTSQL = SELECTSQL & ",tb1.J300202 as tb1_J300202"
    SELECTSQL = SELECTSQL & ",tb1.J300203 as tb1_J300203"
    SELECTSQL = SELECTSQL & ",tb1.J300204 as tb1_J300204"
    SELECTSQL = SELECTSQL & ",tb1.J300205 as tb1_J300205"
    SELECTSQL = SELECTSQL & ",tb1.J300206 as tb1_J300206"
    SELECTSQL = SELECTSQL & ",tb1.J300207 as tb1_J300207"
    SELECTSQL = SELECTSQL & ",tb1.J300301 as tb1_J300301"
    SELECTSQL = SELECTSQL & ",tb1.J300302 as tb1_J300302"
    SELECTSQL = SELECTSQL & ",tb1.J300303 as tb1_J300303"
    SELECTSQL = SELECTSQL & ",tb1.J300304 as tb1_J300304"
    SELECTSQL = SELECTSQL & ",tb1.J300305 as tb1_J300305"
    SELECTSQL = SELECTSQL & ",tb1.J300306 as tb1_J300306"
    SELECTSQL = SELECTSQL & ",tb1.J300307 as tb1_J300307"
    SELECTSQL = SELECTSQL & ",tb1.J300401 as tb1_J300401"
    SELECTSQL = SELECTSQL & ",tb1.J300402 as tb1_J300402"
    SELECTSQL = SELECTSQL & ",tb1.J300403 as tb1_J300403"
    SELECTSQL = SELECTSQL & ",tb1.J300404 as tb1_J300404"
    SELECTSQL = SELECTSQL & ",tb1.J300405 as tb1_J300405"
    SELECTSQL = SELECTSQL & ",tb1.J300406 as tb1_J300406"
    SELECTSQL = SELECTSQL & ",tb1.J300407 as tb1_J300407"
    SELECTSQL = SELECTSQL & ",tb1.J304001 as tb1_J304001"
    SELECTSQL = SELECTSQL & ",tb1.J304002 as tb1_J304002"
    SELECTSQL = SELECTSQL & ",tb1.J304003 as tb1_J304003"
    SELECTSQL = SELECTSQL & ",tb1.J304004 as tb1_J304004"
    SELECTSQL = SELECTSQL & ",tb1.J304005 as tb1_J304005"
    SELECTSQL = SELECTSQL & ",tb1.J304006 as tb1_J304006"
    SELECTSQL = SELECTSQL & ",tb1.J304007 as tb1_J304007"
    SELECTSQL = SELECTSQL & ",tb1.J304101 as tb1_J304101"
    SELECTSQL = SELECTSQL & ",tb1.J304102 as tb1_J304102"
    SELECTSQL = SELECTSQL & ",tb1.J304103 as tb1_J304103"
    SELECTSQL = SELECTSQL & ",tb1.J304104 as tb1_J304104"
    SELECTSQL = SELECTSQL & ",tb1.J304105 as tb1_J304105"
    SELECTSQL = SELECTSQL & ",tb1.J304106 as tb1_J304106"
    SELECTSQL = SELECTSQL & ",tb1.J304107 as tb1_J304107"
    SELECTSQL = SELECTSQL & ",tb1.J304401 as tb1_J304401"
    SELECTSQL = SELECTSQL & ",tb1.J304402 as tb1_J304402"
    SELECTSQL = SELECTSQL & ",tb1.J304403 as tb1_J304403"
    SELECTSQL = SELECTSQL & ",tb1.J304404 as tb1_J304404"
    SELECTSQL = SELECTSQL & ",tb1.J304405 as tb1_J304405"
    SELECTSQL = SELECTSQL & ",tb1.J304406 as tb1_J304406"
    SELECTSQL = SELECTSQL & ",tb1.J304407 as tb1_J304407"
    SELECTSQL = SELECTSQL & ",tb1.J304501 as tb1_J304501"
    SELECTSQL = SELECTSQL & ",tb1.J304502 as tb1_J304502"
    SELECTSQL = SELECTSQL & ",tb1.J304503 as tb1_J304503"
    SELECTSQL = SELECTSQL & ",tb1.J304504 as tb1_J304504"
    SELECTSQL = SELECTSQL & ",tb1.J304505 as tb1_J304505"
    SELECTSQL = SELECTSQL & ",tb1.J304506 as tb1_J304506"
    SELECTSQL = SELECTSQL & ",tb1.J304507 as tb1_J304507"
    SELECTSQL = SELECTSQL & ",tb1.J334101 as tb1_J334101"
    SELECTSQL = SELECTSQL & ",tb1.J334102 as tb1_J334102"
    SELECTSQL = SELECTSQL & ",tb1.J334103 as tb1_J334103"
    SELECTSQL = SELECTSQL & ",tb1.J334104 as tb1_J334104"
    SELECTSQL = SELECTSQL & ",tb1.J334105 as tb1_J334105"
    SELECTSQL = SELECTSQL & ",tb1.J334106 as tb1_J334106"
    SELECTSQL = SELECTSQL & ",tb1.J334107 as tb1_J334107"
    SELECTSQL = SELECTSQL & ",tb1.J334501 as tb1_J334501"
    SELECTSQL = SELECTSQL & ",tb1.J334502 as tb1_J334502"
    SELECTSQL = SELECTSQL & ",tb1.J334503 as tb1_J334503"
    SELECTSQL = SELECTSQL & ",tb1.J334504 as tb1_J334504"
    SELECTSQL = SELECTSQL & ",tb1.J334505 as tb1_J334505"
    SELECTSQL = SELECTSQL & ",tb1.J334506 as tb1_J334506"
    SELECTSQL = SELECTSQL & ",tb1.J334507 as tb1_J334507"
    SELECTSQL = SELECTSQL & ",tb1.J364101 as tb1_J364101"
    SELECTSQL = SELECTSQL & ",tb1.J364102 as tb1_J364102"
    SELECTSQL = SELECTSQL & ",tb1.J364103 as tb1_J364103"
    SELECTSQL = SELECTSQL & ",tb1.J364104 as tb1_J364104"
    SELECTSQL = SELECTSQL & ",tb1.J364105 as tb1_J364105"
    SELECTSQL = SELECTSQL & ",tb1.J364106 as tb1_J364106"
    SELECTSQL = SELECTSQL & ",tb1.J364107 as tb1_J364107"
    SELECTSQL = SELECTSQL & ",tb1.J364501 as tb1_J364501"
    SELECTSQL = SELECTSQL & ",tb1.J364502 as tb1_J364502"
    SELECTSQL = SELECTSQL & ",tb1.J364503 as tb1_J364503"
    SELECTSQL = SELECTSQL & ",tb1.J364504 as tb1_J364504"
    SELECTSQL = SELECTSQL & ",tb1.J364505 as tb1_J364505"
    SELECTSQL = SELECTSQL & ",tb1.J364506 as tb1_J364506"
    SELECTSQL = SELECTSQL & ",tb1.J364507 as tb1_J364507"
    SELECTSQL = SELECTSQL & ",tb1.J400101 as tb1_J400101"
    SELECTSQL = SELECTSQL & ",tb1.J400102 as tb1_J400102"
    SELECTSQL = SELECTSQL & ",tb1.J400103 as tb1_J400103"
    SELECTSQL = SELECTSQL & ",tb1.J400104 as tb1_J400104"
    SELECTSQL = SELECTSQL & ",tb1.J400105 as tb1_J400105"
    SELECTSQL = SELECTSQL & ",tb1.J400106 as tb1_J400106"
    SELECTSQL = SELECTSQL & ",tb1.J400107 as tb1_J400107"
    SELECTSQL = SELECTSQL & ",tb1.J400201 as tb1_J400201"
    SELECTSQL = SELECTSQL & ",tb1.J400202 as tb1_J400202"
    SELECTSQL = SELECTSQL & ",tb1.J400203 as tb1_J400203"
    SELECTSQL = SELECTSQL & ",tb1.J400204 as tb1_J400204"
    SELECTSQL = SELECTSQL & ",tb1.J400205 as tb1_J400205"
    SELECTSQL = SELECTSQL & ",tb1.J400206 as tb1_J400206"
    SELECTSQL = SELECTSQL & ",tb1.J400207 as tb1_J400207"
    SELECTSQL = SELECTSQL & ",tb1.J400301 as tb1_J400301"
    SELECTSQL = SELECTSQL & ",tb1.J400302 as tb1_J400302"
    SELECTSQL = SELECTSQL & ",tb1.J400303 as tb1_J400303"
    SELECTSQL = SELECTSQL & ",tb1.J400304 as tb1_J400304"
    SELECTSQL = SELECTSQL & ",tb1.J400305 as tb1_J400305"
    SELECTSQL = SELECTSQL & ",tb1.J400306 as tb1_J400306"
    SELECTSQL = SELECTSQL & ",tb1.J400307 as tb1_J400307"
    SELECTSQL = SELECTSQL & ",tb1.J400401 as tb1_J400401"
    SELECTSQL = SELECTSQL & ",tb1.J400402 as tb1_J400402"
    SELECTSQL = SELECTSQL & ",tb1.J400403 as tb1_J400403"
    SELECTSQL = SELECTSQL & ",tb1.J400404 as tb1_J400404"
    SELECTSQL = SELECTSQL & ",tb1.J400405 as tb1_J400405"
    SELECTSQL = SELECTSQL & ",tb1.J400406 as tb1_J400406"
    SELECTSQL = SELECTSQL & ",tb1.J400407 as tb1_J400407"
    SELECTSQL = SELECTSQL & ",tb1.J404001 as tb1_J404001"
    SELECTSQL = SELECTSQL & ",tb1.J404002 as tb1_J404002"
    SELECTSQL = SELECTSQL & ",tb1.J404003 as tb1_J404003"
    SELECTSQL = SELECTSQL & ",tb1.J404004 as tb1_J404004"
    SELECTSQL = SELECTSQL & ",tb1.J404005 as tb1_J404005"
    SELECTSQL = SELECTSQL & ",tb1.J404006 as tb1_J404006"
    SELECTSQL = SELECTSQL & ",tb1.J404007 as tb1_J404007"
    SELECTSQL = SELECTSQL & ",tb1.J404101 as tb1_J404101"
    SELECTSQL = SELECTSQL & ",tb1.J404102 as tb1_J404102"
    SELECTSQL = SELECTSQL & ",tb1.J404103 as tb1_J404103"
    SELECTSQL = SELECTSQL & ",tb1.J404104 as tb1_J404104"
    SELECTSQL = SELECTSQL & ",tb1.J404105 as tb1_J404105"
    SELECTSQL = SELECTSQL & ",tb1.J404106 as tb1_J404106"
    SELECTSQL = SELECTSQL & ",tb1.J404107 as tb1_J404107"
    SELECTSQL = SELECTSQL & ",tb1.J404401 as tb1_J404401"
    SELECTSQL = SELECTSQL & ",tb1.J404402 as tb1_J404402"
    SELECTSQL = SELECTSQL & ",tb1.J404403 as tb1_J404403"
    SELECTSQL = SELECTSQL & ",tb1.J404404 as tb1_J404404"
    SELECTSQL = SELECTSQL & ",tb1.J404405 as tb1_J404405"
    SELECTSQL = SELECTSQL & ",tb1.J404406 as tb1_J404406"
    SELECTSQL = SELECTSQL & ",tb1.J404407 as tb1_J404407"
    SELECTSQL = SELECTSQL & ",tb1.J404501 as tb1_J404501"
    SELECTSQL = SELECTSQL & ",tb1.J404502 as tb1_J404502"
    SELECTSQL = SELECTSQL & ",tb1.J404503 as tb1_J404503"
    SELECTSQL = SELECTSQL & ",tb1.J404504 as tb1_J404504"
    SELECTSQL = SELECTSQL & ",tb1.J404505 as tb1_J404505"
    SELECTSQL = SELECTSQL & ",tb1.J404506 as tb1_J404506"
    SELECTSQL = SELECTSQL & ",tb1.J404507 as tb1_J404507"
    SELECTSQL = SELECTSQL & ",tb1.J434101 as tb1_J434101"
    SELECTSQL = SELECTSQL & ",tb1.J434102 as tb1_J434102"
    SELECTSQL = SELECTSQL & ",tb1.J434103 as tb1_J434103"
    SELECTSQL = SELECTSQL & ",tb1.J434104 as tb1_J434104"
    SELECTSQL = SELECTSQL & ",tb1.J434105 as tb1_J434105"
    SELECTSQL = SELECTSQL & ",tb1.J434106 as tb1_J434106"
    SELECTSQL = SELECTSQL & ",tb1.J434107 as tb1_J434107"
    SELECTSQL = SELECTSQL & ",tb1.J434501 as tb1_J434501"
    SELECTSQL = SELECTSQL & ",tb1.J434502 as tb1_J434502"
    SELECTSQL = SELECTSQL & ",tb1.J434503 as tb1_J434503"
    SELECTSQL = SELECTSQL & ",tb1.J434504 as tb1_J434504"
    SELECTSQL = SELECTSQL & ",tb1.J434505 as tb1_J434505"
    SELECTSQL = SELECTSQL & ",tb1.J434506 as tb1_J434506"
    SELECTSQL = SELECTSQL & ",tb1.J434507 as tb1_J434507"
    SELECTSQL = SELECTSQL & ",tb1.J464101 as tb1_J464101"
    SELECTSQL = SELECTSQL & ",tb1.J464102 as tb1_J464102"
    SELECTSQL = SELECTSQL & ",tb1.J464103 as tb1_J464103"
    SELECTSQL = SELECTSQL & ",tb1.J464104 as tb1_J464104"
    SELECTSQL = SELECTSQL & ",tb1.J464105 as tb1_J464105"
    SELECTSQL = SELECTSQL & ",tb1.J464106 as tb1_J464106"
    SELECTSQL = SELECTSQL & ",tb1.J464107 as tb1_J464107"
    SELECTSQL = SELECTSQL & ",tb1.J464501 as tb1_J464501"
    SELECTSQL = SELECTSQL & ",tb1.J464502 as tb1_J464502"
    SELECTSQL = SELECTSQL & ",tb1.J464503 as tb1_J464503"
    SELECTSQL = SELECTSQL & ",tb1.J464504 as tb1_J464504"
    SELECTSQL = SELECTSQL & ",tb1.J464505 as tb1_J464505"
    SELECTSQL = SELECTSQL & ",tb1.J464506 as tb1_J464506"
    SELECTSQL = SELECTSQL & ",tb1.J464507 as tb1_J464507"
    ' The HCD range of 300 to 887 and DIV = 09 apply on top of either gikbn1 branch, so a
    ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300..887 selects nothing even with gikbn1 = 0. NENDO is compared as a
    ' quoted string, TCD and HCD as unquoted numbers, and 09 is unquoted, so it is a numeric
    ' literal.
    SELECTSQL = SELECTSQL & " from JISY07012 as tb1"
    ' gikbn1 is pasted in as a bare number and compared with 0 and 1 inside the query, so the HCD
    ' rule is chosen on the database side. With gikbn1 = 0 the text reads "0 = 0" and "0= 1", so
    ' only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1 the first branch is
    ' false, and any HCD whose 保険者マスタ row for the same TCD and HCD has SEL = 1 qualifies. A
    ' missing master row gives NULL, which fails "= 1". Any other gikbn1 matches nothing, so no
    ' UPDATE runs and the method returns True.
    SELECTSQL = SELECTSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " &
                                      "  " & gikbn1.ToString & " = 0) or" & " ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " &
                                      " and " & "  " & gikbn1.ToString & "= 1)) " & " and  tb1.HCD between 300 and 887 " & " and  tb1.DIV = 09 "

    '更新SQL
    Try
      ' The finished SELECT text goes to db.ExecuteSql2, and its result is held in dr, declared as
      ' an OdbcDataReader; every value the loop uses comes from this reader.
      dr = db.ExecuteSql2(SELECTSQL)
      ' When no row matches, the loop is skipped and control falls through to the True result, so
      ' an empty selection counts as success with nothing changed.
      If dr.HasRows() Then
        ' Each Read moves to one row, and that row's UPDATE is built and passed on before the next
        ' Read, so rows are changed one statement at a time.
        Do While dr.Read
          ' Starting again from "UPDATE JISY07012 SET " on every pass keeps the previous row's
          ' values out of this statement. The first SET entry has no leading comma and every later
          ' one starts with its own, so a column inserted ahead of NENDO needs its comma handling
          ' swapped.
          UPDATESQL = "UPDATE JISY07012 SET "

          ' NENDO and CHKKEY are written back quoted, with each single quote doubled by Replace: a
          ' value O'K becomes 'O''K' in the SQL. Appending "" first turns a DBNull field into an
          ' empty string, so Replace never receives DBNull.
          UPDATESQL = UPDATESQL + " NENDO = " & " '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
          ' TCD, HCD and DIV are joined unquoted, as numbers. Like NENDO and CHKKEY, they receive
          ' the values just read from the same row, so these five columns keep their contents and
          ' only the J columns change. A DBNull here would leave nothing after the equals sign,
          ' and any exception that follows is wrapped by the Catch below.
          UPDATESQL = UPDATESQL + ",TCD = " & " " & dr("tb1_TCD")
          UPDATESQL = UPDATESQL + ",HCD = " & " " & dr("tb1_HCD")
          UPDATESQL = UPDATESQL + ",DIV = " & " " & dr("tb1_DIV")
          UPDATESQL = UPDATESQL + ",CHKKEY = " & " '" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"

          ' " ''" places two single quotes in the SQL text, which is the empty-string literal, so
          ' these columns become an empty string rather than NULL.
          UPDATESQL = UPDATESQL + ",J300101 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300102 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300103 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300104 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300105 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300106 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300107 = " & " ''"

          ' Same empty-string reset for the J3002 group, suffixes 01 to 07.
          UPDATESQL = UPDATESQL + ",J300201 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300202 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300203 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300204 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300205 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300206 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300207 = " & " ''"

          ' Same empty-string reset for the J3003 group.
          UPDATESQL = UPDATESQL + ",J300301 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300302 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300303 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300304 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300305 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300306 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300307 = " & " ''"

          ' Same empty-string reset for the J3004 group; the J3040 group after the marker is also
          ' set to the empty string.
          UPDATESQL = UPDATESQL + ",J300401 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300402 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300403 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300404 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300405 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300406 = " & " ''"
          UPDATESQL = UPDATESQL + ",J300407 = " & " ''"
          '★校医 Startt
          UPDATESQL = UPDATESQL + ",J304001 = " & " ''"
          UPDATESQL = UPDATESQL + ",J304002 = " & " ''"
          UPDATESQL = UPDATESQL + ",J304003 = " & " ''"
          UPDATESQL = UPDATESQL + ",J304004 = " & " ''"
          UPDATESQL = UPDATESQL + ",J304005 = " & " ''"
          UPDATESQL = UPDATESQL + ",J304006 = " & " ''"
          UPDATESQL = UPDATESQL + ",J304007 = " & " ''"

          ' From here on the value is the number 0 instead of a quoted literal. Because + binds
          ' tighter than &, UPDATESQL + ",J304101 = " is joined first, and then " " and 0 are
          ' appended. VB turns 0 into the text "0", giving ",J304101 =  0".
          UPDATESQL = UPDATESQL + ",J304101 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304102 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304103 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304104 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304105 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304106 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304107 = " & " " & 0

          ' The J3044 group is reset to 0 like J3041.
          UPDATESQL = UPDATESQL + ",J304401 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304402 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304403 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304404 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304405 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304406 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304407 = " & " " & 0

          ' The J3045 group is reset to 0 like J3041.
          UPDATESQL = UPDATESQL + ",J304501 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304502 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304503 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304504 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304505 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304506 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J304507 = " & " " & 0
          '★校医 End


          UPDATESQL = UPDATESQL + ",J334101 = " & " " & 0
          ' The J3341 and J3345 groups are reset to 0 for each of their seven suffixes.
          UPDATESQL = UPDATESQL + ",J334102 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334103 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334104 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334105 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334106 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334107 = " & " " & 0

          UPDATESQL = UPDATESQL + ",J334501 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334502 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334503 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334504 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334505 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334506 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J334507 = " & " " & 0

          ' The J3641 and J3645 groups follow the same 0 reset.
          UPDATESQL = UPDATESQL + ",J364101 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364102 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364103 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364104 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364105 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364106 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364107 = " & " " & 0

          UPDATESQL = UPDATESQL + ",J364501 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364502 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364503 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364504 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364505 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364506 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J364507 = " & " " & 0

          ' The J40 columns repeat the J30 pattern one for one. J4001–J4004 and J4040 get empty
          ' strings, and J4041, J4044, J4045, J4341, J4345, J4641 and J4645 get 0. Counting both
          ' halves, 70 columns receive the empty string and 98 receive 0.
          UPDATESQL = UPDATESQL + ",J400101 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400102 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400103 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400104 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400105 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400106 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400107 = " & " ''"

          UPDATESQL = UPDATESQL + ",J400201 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400202 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400203 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400204 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400205 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400206 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400207 = " & " ''"

          UPDATESQL = UPDATESQL + ",J400301 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400302 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400303 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400304 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400305 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400306 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400307 = " & " ''"

          UPDATESQL = UPDATESQL + ",J400401 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400402 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400403 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400404 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400405 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400406 = " & " ''"
          UPDATESQL = UPDATESQL + ",J400407 = " & " ''"
          '★校医 Startt
          UPDATESQL = UPDATESQL + ",J404001 = " & " ''"
          UPDATESQL = UPDATESQL + ",J404002 = " & " ''"
          UPDATESQL = UPDATESQL + ",J404003 = " & " ''"
          UPDATESQL = UPDATESQL + ",J404004 = " & " ''"
          UPDATESQL = UPDATESQL + ",J404005 = " & " ''"
          UPDATESQL = UPDATESQL + ",J404006 = " & " ''"
          UPDATESQL = UPDATESQL + ",J404007 = " & " ''"

          ' As in the first half, the numeric 0 starts at the 41 group once the 40 group's empty
          ' strings are done.
          UPDATESQL = UPDATESQL + ",J404101 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404102 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404103 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404104 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404105 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404106 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404107 = " & " " & 0

          UPDATESQL = UPDATESQL + ",J404401 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404402 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404403 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404404 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404405 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404406 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404407 = " & " " & 0

          UPDATESQL = UPDATESQL + ",J404501 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404502 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404503 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404504 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404505 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404506 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J404507 = " & " " & 0
          '★校医 End


          UPDATESQL = UPDATESQL + ",J434101 = " & " " & 0
          ' The J4341 and J4345 groups are reset to 0, mirroring J3341 and J3345.
          UPDATESQL = UPDATESQL + ",J434102 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434103 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434104 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434105 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434106 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434107 = " & " " & 0

          UPDATESQL = UPDATESQL + ",J434501 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434502 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434503 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434504 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434505 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434506 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J434507 = " & " " & 0

          ' The J4641 and J4645 groups are reset to 0, mirroring J3641 and J3645; J464507 is the
          ' last SET entry.
          UPDATESQL = UPDATESQL + ",J464101 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464102 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464103 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464104 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464105 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464106 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464107 = " & " " & 0

          UPDATESQL = UPDATESQL + ",J464501 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464502 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464503 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464504 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464505 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464506 = " & " " & 0
          UPDATESQL = UPDATESQL + ",J464507 = " & " " & 0
          ' The WHERE clause picks the row by the PKSEQ read in this pass, appended unquoted as a
          ' number, and the semicolon ends the statement.
          UPDATESQL = UPDATESQL + " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
          ' The text is handed to db.ExecuteSql while dr is still open on the current row, after
          ' all of this row's fields have been read into the string. Any exception raised here
          ' leaves the loop at once, so later rows get no UPDATE.
          Call db.ExecuteSql(UPDATESQL)
        Loop

      End If

      ' Reached after the loop ends normally, and also when HasRows was false.
      J060113更CL2 = True
      ' Exit Function inside Try still runs the Finally block, so the reader is disposed before
      ' the caller receives True.
      Exit Function
    Catch ex As Exception
      ' Any failure, from the query call to a single row's update, is rethrown as a new Exception.
      ' Its message starts with the method name, and its InnerException holds the original, so the
      ' caller keeps the first error's details.
      Throw New Exception("J060113更CL2 " & ex.Message, ex)
    Finally
      ' This runs on both the normal and the exception path; the IsNot Nothing test covers the
      ' case where the query call threw before a reader was assigned.
      If dr IsNot Nothing Then dr.Dispose()
    End Try

  End Function

End Class
