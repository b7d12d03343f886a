' Builds working data from JISY09F41 and resets ledger rows in JISY07022. J06021更41 empties
' JISY07WK, selects rows with a non-empty J0010 and a non-zero J0011 in either the row itself or
' its DIV + 18 row, and inserts one derived work row for each. J06021更42 selects the DIV 00 rows
' of JISY07022 under the same filter and blanks their J40xx columns, one UPDATE per row. Both
' methods read the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Both take gikbn1 to
' choose between one insurer and the insurers flagged in 保険者マスタ, stream rows through
' db.ExecuteSql2, and write through db.ExecuteSql.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Linq

Partial Public Class ClsKousin

    '点検対象レコード作成
    Public Function J06021更41(ByVal gikbn1 As Integer) As Boolean

        '点検対象レコード作成(保険者分）

        Dim dr As OdbcDataReader = Nothing
        Dim Hantei As Boolean = False

        Dim sSql As String
        Dim sSql2 As String

        ' Every row of JISY07WK is removed before the select, so the table ends up holding only
        ' this run's rows. The delete sits outside the Try, so a failure here propagates without
        ' the method-name prefix added in the Catch.
        db.ExecuteSql("Delete From JISY07WK")

        ' The year is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"
        sSql = sSql & ",tb1.J0002 as tb1_J0002"
        sSql = sSql & ",tb1.J0003 as tb1_J0003"
        sSql = sSql & ",tb1.J0004 as tb1_J0004"
        sSql = sSql & ",tb1.J0010 as tb1_J0010"
        sSql = sSql & ",tb1.J0011 as tb1_J0011"
        sSql = sSql & ",tb1.J0014 as tb1_J0014"
        sSql = sSql & ",tb1.J0017 as tb1_J0017"
        sSql = sSql & " from JISY09F41 as tb1"
        sSql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "

        '保険者
        sSql &= " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so it switches between the two bracketed
        ' branches. With 0, "0 = 0" holds and only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1,
        ' every HCD whose 保険者マスタ row for the same TCD has SEL = 1 qualifies. Any other value makes
        ' both branches false and selects nothing.
        sSql &= " and " & "  " & gikbn1.ToString & " = 0)"
        '後期高齢
        sSql &= " or ( "
        sSql &= "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD "
        sSql &= " and " & " HCD = tb1.HCD) " & " = 1 "
        sSql &= " and " & "  " & gikbn1.ToString & "= 1))"

        '<<< 20210212 mod
        ' ''請求額がある
        sSql &= "  and  tb1.J0010<>''"

        ' Together with the non-empty J0010 condition, only HCD 300 to 887 and DIV 01 to 18 pass,
        ' and both bounds are inclusive.
        sSql &= "  and  tb1.HCD between 300 and 887"

        sSql &= "  and  tb1.DIV between 01 and 18"

        ' ''造成月の集計額又は翌月の繰越額が０でない
        sSql &= "  and  (tb1.J0011<>0  or "
        ' A row also passes when its own J0011 is 0 but the row with the same year, TCD and HCD at
        ' DIV + 18 has a non-zero J0011. For example, DIV 5 is kept when DIV 23 holds 300. If no
        ' DIV + 18 row exists, the subquery yields null, the comparison is not true, and only the
        ' row's own J0011 decides.
        sSql &= " ( (select J0011 from JISY09F41 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)"
        sSql &= ") "
        '>>> 20210212 mod

        Try

            dr = db.ExecuteSql2(sSql)

            ' With no matching rows the loop is skipped, the work table stays empty after the
            ' delete, and the method still returns True.
            If dr.HasRows = True Then

                While dr.Read = True

                    ' One INSERT is built and executed per source row. J0010 is copied into J0040,
                    ' J0041 holds a computed balance, J0044 holds J0017, and J0042 and J0045 are
                    ' set to 0.
                    sSql2 = "insert into JISY07WK("
                    sSql2 = sSql2 & "  NENDO"
                    sSql2 = sSql2 & " ,TUKI"
                    sSql2 = sSql2 & " ,TCD"
                    sSql2 = sSql2 & " ,HCD"
                    sSql2 = sSql2 & " ,DIV"
                    sSql2 = sSql2 & " ,CHKKEY"
                    sSql2 = sSql2 & " ,J0001"
                    sSql2 = sSql2 & " ,J0002"
                    sSql2 = sSql2 & " ,J0003"
                    sSql2 = sSql2 & " ,J0004"
                    sSql2 = sSql2 & " ,J0040"
                    sSql2 = sSql2 & " ,J0041"
                    sSql2 = sSql2 & " ,J0042"
                    sSql2 = sSql2 & " ,J0044"
                    sSql2 = sSql2 & " ,J0045"
                    sSql2 = sSql2 & ")"

                    sSql2 = sSql2 & " values("
                    sSql2 = sSql2 + " '" & dr("tb1_NENDO") & "'"
                    ' TUKI is written as SQL null when the source value is null; the other values
                    ' are written as read, quoted or bare.
                    sSql2 = sSql2 & "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI") & "'")
                    sSql2 = sSql2 & "," & dr("tb1_TCD").ToString & ""
                    sSql2 = sSql2 & "," & dr("tb1_HCD").ToString & ""
                    sSql2 = sSql2 & "," & "'" & dr("tb1_DIV") & "'"
                    sSql2 = sSql2 & "," & "'" & dr("tb1_CHKKEY") & "'"
                    ' Single quotes inside the free-text columns J0001 to J0004 and J0010 are
                    ' doubled so they stay inside the SQL string literal.
                    sSql2 = sSql2 & "," & "'" & Replace(dr("tb1_J0001") & "", "'", "''") & "'"
                    sSql2 = sSql2 & "," & "'" & Replace(dr("tb1_J0002") & "", "'", "''") & "'"
                    sSql2 = sSql2 & "," & "'" & Replace(dr("tb1_J0003") & "", "'", "''") & "'"
                    sSql2 = sSql2 & "," & "'" & Replace(dr("tb1_J0004") & "", "'", "''") & "'"
                    sSql2 = sSql2 & "," & "'" & Replace(dr("tb1_J0010") & "", "'", "''") & "'"
                    ' J0041 is this row's J0011 minus J0014, plus the J0011-J0014 value that
                    ' Refer2 returns for the DIV + 18 row of the same keys. For example, 500 - 200
                    ' plus 100 from that row gives 400. Because + binds tighter than &, DIV + 18
                    ' is computed as a number before it is appended to the condition. Option
                    ' Strict Off allows this late-bound arithmetic on reader values.
                    sSql2 = sSql2 & "," & "" & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY09F41", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "") + 0) & ""
                    sSql2 = sSql2 & "," & 0 & ""
                    ' J0017 + 0 is evaluated before the concatenation, so the value is forced to a
                    ' number first and then written between quotes.
                    sSql2 = sSql2 & "," & "'" & dr("tb1_J0017") + 0 & "'"
                    sSql2 = sSql2 & "," & 0 & ""
                    sSql2 = sSql2 & ");"

                    db.ExecuteSql(sSql2)

                End While

            End If

            ' Hantei becomes True only after every insert has run. Since the Catch rethrows, the
            ' method either returns True or throws.
            Hantei = True

        Catch ex As Exception
            ' The message gains the method name so the caller can tell which step failed, and the
            ' original exception is kept as the inner exception.
            Throw New Exception("J06021更41 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return Hantei
    End Function

    '台帳作成
    Public Function J06021更42(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim Hantei As Boolean = False

        Dim sSql As String
        Dim sSql2 As String

        ' The year, prefecture and insurer filter is the same as in J06021更41, applied here to
        ' JISY07022.
        sSql = "select "
        sSql = sSql & " tb1.PKSEQ as tb1_PKSEQ"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J400101 as tb1_J400101"
        sSql = sSql & ",tb1.J400102 as tb1_J400102"
        sSql = sSql & ",tb1.J400103 as tb1_J400103"
        sSql = sSql & ",tb1.J400104 as tb1_J400104"
        sSql = sSql & ",tb1.J400105 as tb1_J400105"
        sSql = sSql & ",tb1.J400106 as tb1_J400106"
        sSql = sSql & ",tb1.J400107 as tb1_J400107"
        sSql = sSql & ",tb1.J400201 as tb1_J400201"
        sSql = sSql & ",tb1.J400202 as tb1_J400202"
        sSql = sSql & ",tb1.J400203 as tb1_J400203"
        sSql = sSql & ",tb1.J400204 as tb1_J400204"
        sSql = sSql & ",tb1.J400205 as tb1_J400205"
        sSql = sSql & ",tb1.J400206 as tb1_J400206"
        sSql = sSql & ",tb1.J400207 as tb1_J400207"
        sSql = sSql & ",tb1.J400301 as tb1_J400301"
        sSql = sSql & ",tb1.J400302 as tb1_J400302"
        sSql = sSql & ",tb1.J400303 as tb1_J400303"
        sSql = sSql & ",tb1.J400304 as tb1_J400304"
        sSql = sSql & ",tb1.J400305 as tb1_J400305"
        sSql = sSql & ",tb1.J400306 as tb1_J400306"
        sSql = sSql & ",tb1.J400307 as tb1_J400307"
        sSql = sSql & ",tb1.J400401 as tb1_J400401"
        sSql = sSql & ",tb1.J400402 as tb1_J400402"
        sSql = sSql & ",tb1.J400403 as tb1_J400403"
        sSql = sSql & ",tb1.J400404 as tb1_J400404"
        sSql = sSql & ",tb1.J400405 as tb1_J400405"
        sSql = sSql & ",tb1.J400406 as tb1_J400406"
        sSql = sSql & ",tb1.J400407 as tb1_J400407"
        sSql = sSql & ",tb1.J404001 as tb1_J404001"
        sSql = sSql & ",tb1.J404002 as tb1_J404002"
        sSql = sSql & ",tb1.J404003 as tb1_J404003"
        sSql = sSql & ",tb1.J404004 as tb1_J404004"
        sSql = sSql & ",tb1.J404005 as tb1_J404005"
        sSql = sSql & ",tb1.J404006 as tb1_J404006"
        sSql = sSql & ",tb1.J404007 as tb1_J404007"
        sSql = sSql & ",tb1.J404101 as tb1_J404101"
        sSql = sSql & ",tb1.J404102 as tb1_J404102"
        sSql = sSql & ",tb1.J404103 as tb1_J404103"
        sSql = sSql & ",tb1.J404104 as tb1_J404104"
        sSql = sSql & ",tb1.J404105 as tb1_J404105"
        sSql = sSql & ",tb1.J404106 as tb1_J404106"
        sSql = sSql & ",tb1.J404107 as tb1_J404107"
        sSql = sSql & ",tb1.J404401 as tb1_J404401"
        sSql = sSql & ",tb1.J404402 as tb1_J404402"
        sSql = sSql & ",tb1.J404403 as tb1_J404403"
        sSql = sSql & ",tb1.J404404 as tb1_J404404"
        sSql = sSql & ",tb1.J404405 as tb1_J404405"
        sSql = sSql & ",tb1.J404406 as tb1_J404406"
        sSql = sSql & ",tb1.J404407 as tb1_J404407"
        sSql = sSql & ",tb1.J404501 as tb1_J404501"
        sSql = sSql & ",tb1.J404502 as tb1_J404502"
        sSql = sSql & ",tb1.J404503 as tb1_J404503"
        sSql = sSql & ",tb1.J404504 as tb1_J404504"
        sSql = sSql & ",tb1.J404505 as tb1_J404505"
        sSql = sSql & ",tb1.J404506 as tb1_J404506"
        sSql = sSql & ",tb1.J404507 as tb1_J404507"
        sSql = sSql & " from JISY07022 as tb1"
        sSql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sSql &= " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "

        '保険者
        sSql &= " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' As in J06021更41, gikbn1 0 limits the select to the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 selects
        ' insurers with SEL = 1, and any other value selects nothing.
        sSql &= " and " & "  " & gikbn1.ToString & " = 0)"
        '後期高齢
        sSql &= " or ( "
        sSql &= "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD "
        sSql &= " and " & " HCD = tb1.HCD) " & " = 1 "
        sSql &= " and " & "  " & gikbn1.ToString & "= 1))"

        ' Only the DIV 00 rows are reset. Rows with other DIV values for the same keys are never
        ' selected, so the UPDATE below leaves them alone.
        sSql &= "  and  tb1.DIV = 00 "

        Try

            dr = db.ExecuteSql2(sSql)

            If dr.HasRows = True Then

                While dr.Read = True

                    ' Each selected row is updated in place. NENDO, TCD, HCD, DIV and CHKKEY are
                    ' written back with the values just read, so the values that change are the
                    ' J4001xx to J4040xx columns, which become empty strings, and the J4041xx,
                    ' J4044xx and J4045xx columns, which become 0.
                    sSql2 = "UPDATE JISY07022 SET "
                    sSql2 = sSql2 + " NENDO = " & " '" & dr("tb1_NENDO") & "'"
                    sSql2 = sSql2 + "," & "TCD = " & " " & dr("tb1_TCD") & ""
                    sSql2 = sSql2 + "," & "HCD = " & " " & dr("tb1_HCD") & ""
                    sSql2 = sSql2 + "," & "DIV = " & " " & dr("tb1_DIV") & ""
                    sSql2 = sSql2 + "," & "CHKKEY = " & " '" & dr("tb1_CHKKEY") & "'"
                    sSql2 = sSql2 + "," & "J400101 = " & " ''"
                    sSql2 = sSql2 + "," & "J400102 = " & " ''"
                    sSql2 = sSql2 + "," & "J400103 = " & " ''"
                    sSql2 = sSql2 + "," & "J400104 = " & " ''"
                    sSql2 = sSql2 + "," & "J400105 = " & " ''"
                    sSql2 = sSql2 + "," & "J400106 = " & " ''"
                    sSql2 = sSql2 + "," & "J400107 = " & " ''"
                    sSql2 = sSql2 + "," & "J400201 = " & " ''"
                    sSql2 = sSql2 + "," & "J400202 = " & " ''"
                    sSql2 = sSql2 + "," & "J400203 = " & " ''"
                    sSql2 = sSql2 + "," & "J400204 = " & " ''"
                    sSql2 = sSql2 + "," & "J400205 = " & " ''"
                    sSql2 = sSql2 + "," & "J400206 = " & " ''"
                    sSql2 = sSql2 + "," & "J400207 = " & " ''"
                    sSql2 = sSql2 + "," & "J400301 = " & " ''"
                    sSql2 = sSql2 + "," & "J400302 = " & " ''"
                    sSql2 = sSql2 + "," & "J400303 = " & " ''"
                    sSql2 = sSql2 + "," & "J400304 = " & " ''"
                    sSql2 = sSql2 + "," & "J400305 = " & " ''"
                    sSql2 = sSql2 + "," & "J400306 = " & " ''"
                    sSql2 = sSql2 + "," & "J400307 = " & " ''"
                    sSql2 = sSql2 + "," & "J400401 = " & " ''"
                    sSql2 = sSql2 + "," & "J400402 = " & " ''"
                    sSql2 = sSql2 + "," & "J400403 = " & " ''"
                    sSql2 = sSql2 + "," & "J400404 = " & " ''"
                    sSql2 = sSql2 + "," & "J400405 = " & " ''"
                    sSql2 = sSql2 + "," & "J400406 = " & " ''"
                    sSql2 = sSql2 + "," & "J400407 = " & " ''"
                    sSql2 = sSql2 + "," & "J404001 = " & " ''"
                    sSql2 = sSql2 + "," & "J404002 = " & " ''"
                    sSql2 = sSql2 + "," & "J404003 = " & " ''"
                    sSql2 = sSql2 + "," & "J404004 = " & " ''"
                    sSql2 = sSql2 + "," & "J404005 = " & " ''"
                    sSql2 = sSql2 + "," & "J404006 = " & " ''"
                    sSql2 = sSql2 + "," & "J404007 = " & " ''"
                    ' From J404101 onward the columns are reset to the number 0 instead of an
                    ' empty string.
                    sSql2 = sSql2 + "," & "J404101 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404102 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404103 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404104 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404105 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404106 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404107 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404401 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404402 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404403 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404404 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404405 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404406 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404407 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404501 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404502 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404503 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404504 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404505 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404506 = " & " " & 0 & ""
                    sSql2 = sSql2 + "," & "J404507 = " & " " & 0 & ""
                    ' The where clause on PKSEQ ties each UPDATE to the row the reader just
                    ' returned, rather than to the filter values.
                    sSql2 = sSql2 + " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sSql2)

                End While

            End If

            ' As in J06021更41, Hantei is set only after every update has run, so the method
            ' returns True or throws.
            Hantei = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J06021更42 " & ex.Message, ex)
        Finally
            ' The reader is released even when an update throws partway through, and rows already
            ' updated keep their reset values.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return Hantei
    End Function

End Class
