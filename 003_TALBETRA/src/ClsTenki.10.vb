' Recomputes stored figures in the JISY07041 and JISY01 tables and writes them back. For each row
' that matches the current gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and insurer selection, it looks up replacement
' values in other tables and issues one UPDATE keyed by PKSEQ. Both transfer functions build the
' same selection filter from those globals and their gikbn1 argument. They call Refer2 once for
' every value they need. Refer returns a looked-up value as text and Refer2 returns it as Decimal,
' while Exist tests whether a value occurs in a column; all four build their SQL by string
' concatenation. The transfer functions either return True or throw, and never hand False back to
' a caller.
Imports System.Data.Odbc

Partial Public Class ClsTenki

    '変数定義


    '*****************************
    '　　転記ロジック
    '*****************************

    Public Function J0604転5(ByVal gikbn1 As Integer) As Boolean
        ' Overwrites ten amount columns of each selected JISY07041 row with columns from the
        ' HENY08032 row that has the same NENDO, TCD and HCD. The J-to-H column pairing is fixed
        ' in the SET clause built below. The function result starts as False and becomes True only
        ' after the whole loop finishes.
        Dim dbrObj As OdbcDataReader
        dbrObj = Nothing
        J0604転5 = False

        Dim sql As String
        Dim upsql As String

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.J5281 as tb1_J5281"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J5282 as tb1_J5282"
        sql = sql & ",tb1.J5321 as tb1_J5321"
        sql = sql & ",tb1.J5322 as tb1_J5322"
        sql = sql & ",tb1.J5391 as tb1_J5391"
        sql = sql & ",tb1.J5392 as tb1_J5392"
        sql = sql & ",tb1.J5421 as tb1_J5421"
        sql = sql & ",tb1.J5422 as tb1_J5422"
        sql = sql & ",tb1.J5431 as tb1_J5431"
        sql = sql & ",tb1.J5432 as tb1_J5432"
        sql = sql & " from JISY07041 as tb1"
        ' gikbn1 chooses the insurer set. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' qualifies. With 1, every HCD qualifies whose 保険者マスタ row for the same TCD has SEL = 1.
        ' Any other value matches nothing. The HCD range 300 to 887 applies on top of both cases,
        ' so gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 901 selects no rows. NENDO is compared as a quoted
        ' literal, while TCD and HCD are compared as bare numbers.
        sql = sql & "  where " &
                    "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and   " & gikbn1.ToString & " = 0) or ( " &
                    "(select SEL from 保険者マスタ where " &
                    " TCD = tb1.TCD " &
                    " and  HCD = tb1.HCD)  = 1 " &
                    " and   " & gikbn1.ToString & "= 1)) " &
                    " and  tb1.HCD between 300 and 887 "

        Try

            '主たるデータを取得
            dbrObj = db.ExecuteSql2(sql, -1)

            ' An empty selection is not an error: the function skips the loop and still returns
            ' True without writing anything.
            If dbrObj.HasRows Then
                While dbrObj.Read = True

                    ' Each of the ten SET terms is a Refer2 lookup keyed on this row's NENDO, TCD
                    ' and HCD. Refer2 yields 0 when HENY08032 has no such row, so a missing source
                    ' row zeroes the target column rather than leaving its old value.
                    upsql = "UPDATE JISY07041 SET "

                    '保険者負担額（療養の給付等）（国）
                    upsql = upsql & " J5281 =  " & Refer2("HENY08032", "H5271",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '保険者負担額（療養の取扱い）（国）
                    upsql = upsql & ",J5282 =  " & Refer2("HENY08032", "H5272",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '保険者負担額（療養の給付等）（労災）
                    upsql = upsql & ",J5321 =  " & Refer2("HENY08032", "H5311",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '保険者負担額（療養の取扱い）（労災）
                    upsql = upsql & ",J5322 =  " & Refer2("HENY08032", "H5312",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '保険者負担額（療養の給付等）（更正）
                    upsql = upsql & ",J5391 =  " & Refer2("HENY08032", "H5381",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '保険者負担額（療養の取扱い）（更正）
                    upsql = upsql & ",J5392 =  " & Refer2("HENY08032", "H5382",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '個人負担額（療養の給付等）（国）
                    upsql = upsql & ",J5421 =  " & Refer2("HENY08032", "H5411",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '個人負担額（療養の取扱い）（国）
                    upsql = upsql & ",J5422 =  " & Refer2("HENY08032", "H5412",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '個人負担額（療養の給付等）（労災）
                    upsql = upsql & ",J5431 =  " & Refer2("HENY08032", "H5421",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '個人負担額（療養の取扱い）（労災）
                    upsql = upsql & ",J5432 =  " & Refer2("HENY08032", "H5422",
                                                         "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                         & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                         & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))


                    ' PKSEQ narrows the UPDATE to the one row just read, so rows sharing NENDO,
                    ' TCD and HCD are still written one at a time.
                    upsql += " where PKSEQ = " & dbrObj("tb1_PKSEQ") & ";"

                    ' The update is issued while the reader over the selection is still open, one
                    ' statement per row.
                    db.ExecuteSql(upsql, -1)


                End While
            Else
                'データ無し
            End If

            J0604転5 = True

        Catch ex As Exception
            ' The original exception is kept as InnerException and the function name is prefixed,
            ' so callers can tell which transfer failed.
            Throw New Exception("J0604転5 " & ex.Message, ex)
        Finally
            '後処理
            If dbrObj IsNot Nothing Then
                ' Disposing in Finally closes the reader on both the success and the failure path.
                dbrObj.Dispose()
            End If
        End Try
    End Function
    'J0604
    '保険者負担額（療養の給付等）（国）
    'J5281 
    '保険者負担額（療養の取扱い）（国）
    'J5282 
    '保険者負担額（療養の給付等）（労災）
    'J5321 
    '保険者負担額（療養の取扱い）（労災）
    'J5322 
    '保険者負担額（療養の給付等）（更正）
    'J5391 
    '保険者負担額（療養の取扱い）（更正）
    'J5392 
    '個人負担額（療養の給付等）（国）
    'J5421 
    '個人負担額（療養の取扱い）（国）
    'J5422 
    '個人負担額（療養の給付等）（労災）
    'J5431 
    '個人負担額（療養の取扱い）（労災）
    'J5432 


    Public Function J01転2(ByVal gikbn1 As Integer) As Boolean
        ' Uses the same row filter as J0604転5. For each selected JISY01 row it derives six values
        ' from HENY01 and the banded tables 別表06 and 別表07, then writes them back. The order of the
        ' steps matters because the band variables are shared between the two table lookups.
        Dim dbrObj As OdbcDataReader
        dbrObj = Nothing
        J01転2 = False

        Dim sql As String

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J0021 as tb1_J0021"
        sql = sql & ",tb1.J0031 as tb1_J0031"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J0101 as tb1_J0101"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & " from JISY01 as tb1"
        ' The gikbn1 = 0 / gikbn1 = 1 selection and the HCD range 300 to 887 behave exactly as in
        ' J0604転5.
        sql = sql & "  where " &
                    "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                    " and   " & gikbn1.ToString & " = 0) or ( " &
                    "(select SEL from 保険者マスタ where " &
                    " TCD = tb1.TCD " &
                    " and  HCD = tb1.HCD)  = 1 " &
                    " and   " & gikbn1.ToString & "= 1)) " &
                    " and  tb1.HCD between 300 and 887 "

        Try

            '主たるデータを取得
            dbrObj = db.ExecuteSql2(sql, -1)

            If dbrObj.HasRows Then
                ' Every value below comes from Refer2, so a missing HENY01 or band row contributes
                ' 0 instead of raising an error.
                While dbrObj.Read = True


                    '1円単位で四捨五入
                    Dim nendo As Date
                    nendo = dbrObj("tb1_NENDO")

                    '変数定義
                    Dim wJK03 As Decimal
                    ' SH1982, SH1990 and SH1998 hold the matched band's SH, 増加被保険者 and 加算金額
                    ' values, and SH2014 holds the derived increment. All four are reused for the
                    ' 別表07 lookup, so J0001_B must be computed before they are overwritten.
                    Dim SH1982 As Decimal
                    Dim SH1990 As Decimal
                    Dim SH1998 As Decimal
                    Dim SH2014 As Decimal


                    '収入額(現年度賦課分)
                    Dim SNK As Decimal = Refer2("HENY01", "H0021",
                                                "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '被保険者数（賦課）
                    Dim J0101_A As Decimal = Refer2("HENY01", "H0101_A",
                                                "NENDO = '" & dbrObj("tb1_NENDO") & "'" _
                                                & " And " & "TCD" & " = " & dbrObj("tb1_TCD") _
                                                & " And " & "HCD" & " = " & dbrObj("tb1_HCD"))

                    '平均賦課金額（現年度）
                    wJK03 = cm.Round(SNK / 12, 0, 1)

                    ' A 別表06 row applies when its SH..EH range contains wJK03, for the same NENDO
                    ' with DIV = 2 and 区分 = 0. The three Refer2 calls repeat this exact condition
                    ' so they read from one band. If no band contains wJK03, each call returns 0.
                    SH1982 =
                        Refer2("別表06", "SH",
                               "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                               & " And DIV = 2 And 区分 = 0 And " _
                               & "SH <= " & wJK03 & " And " _
                               & "EH >= " & wJK03)
                    SH1990 =
                        Refer2("別表06", "増加被保険者",
                               "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                               & " And DIV = 2 And 区分 = 0 And " _
                               & "SH <= " & wJK03 & " And " _
                               & "EH >= " & wJK03)
                    SH1998 =
                        Refer2("別表06", "加算金額",
                               "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                               & " And DIV = 2 And 区分 = 0 And " _
                               & "SH <= " & wJK03 & " And " _
                               & "EH >= " & wJK03)

                    '平均賦課金額(KP)
                    SH2014 = If(SH1990 <> 0,
                                cm.Round((wJK03 - SH1982) / SH1990, 0, 1) * SH1998,
                                0)

                    ' J0001_B is the band's 金額 plus the increment. Example: wJK03 = 1500 in a band
                    ' with SH = 1000 and 増加被保険者 = 100 gives (1500 − 1000) / 100 = 5. That value
                    ' goes through cm.Round, and the result is multiplied by 加算金額 and added to 金額.
                    ' When 増加被保険者 is 0, the If avoids the division and J0001_B is just 金額.
                    Dim J0001_B As Decimal = Refer2("別表06", "金額",
                            "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                           & " And DIV = 2 And 区分 = 0 And " _
                           & "SH <= " & wJK03 & " And " _
                           & "EH >= " & wJK03) + SH2014


                    '平均賦課金額(現年度)
                    Dim wJK04 As Decimal
                    ' wJK04 is derived from J0101_A divided by 12 through cm.Round. It then drives
                    ' the same band calculation as wJK03, but against 別表07.
                    wJK04 = cm.Round(J0101_A / 12, 0, 1)

                    ' From here SH1982, SH1990 and SH1998 describe the 別表07 band that contains
                    ' wJK04; the 別表06 values are gone.
                    SH1982 = Refer2("別表07", "SH",
                               "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                               & " And DIV = 2 And 区分 = 0 And " _
                               & "SH <= " & wJK04 & " And " _
                               & "EH >= " & wJK04)
                    SH1990 = Refer2("別表07", "増加被保険者",
                               "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                               & " And DIV = 2 And 区分 = 0 And " _
                               & "SH <= " & wJK04 & " And " _
                               & "EH >= " & wJK04)
                    SH1998 = Refer2("別表07", "加算金額",
                               "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                               & " And DIV = 2 And 区分 = 0 And " _
                               & "SH <= " & wJK04 & " And " _
                               & "EH >= " & wJK04)

                    'ｲ平均賦課金額(KP)
                    SH2014 = If(SH1990 <> 0,
                                cm.Round((wJK04 - SH1982) / SH1990, 0, 1) * SH1998,
                                0)
                    'ｲ金額
                    Dim J0001_I = Refer2("別表07", "金額",
                           "NENDO ='" & dbrObj("tb1_NENDO") & "'" _
                           & " And DIV = 2 And 区分 = 0 And " _
                           & "SH <= " & wJK04 & " And " _
                           & "EH >= " & wJK04) + SH2014

                    Dim sql2 As String

                    ' The UPDATE stores the raw HENY01 inputs (SNK, J0101_A), both derived
                    ' averages (wJK03, wJK04) and both band results. The Decimal values are
                    ' concatenated into the SQL as bare numbers.
                    sql2 = "UPDATE JISY01 SET "

                    '収入額(現年度賦課分)
                    sql2 = sql2 & " J0021 =  " & SNK
                    '平均賦課金額(現年度)
                    sql2 = sql2 & ",J0031 =  " & wJK03
                    ' J0022 receives J0001_B, the 別表06 result, which sits between the HENY01
                    ' amount and the 別表07 figures.
                    sql2 = sql2 & ",J0022 =  " & J0001_B
                    '被保険者数(賦課)
                    sql2 = sql2 & ",J0101 =  " & J0101_A
                    '平均賦課金額(現年度)
                    sql2 = sql2 & ",J0111 =  " & wJK04
                    '調定額(賦課)
                    sql2 = sql2 & ",J0131 =  " & J0001_I

                    ' As in J0604転5, PKSEQ restricts the write to the row currently under the
                    ' reader.
                    sql2 += " where PKSEQ = " & dbrObj("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sql2, -1)

                End While
            Else
                'データ無し
            End If

            ' Reached only after every selected row has been updated.
            J01転2 = True

        Catch ex As Exception
            ' Wraps the failure with the function name while keeping the original exception as
            ' InnerException.
            Throw New Exception("J01転2 " & ex.Message, ex)
        Finally
            '後処理
            If dbrObj IsNot Nothing Then
                ' Runs on both paths, so the reader is closed even when an UPDATE throws mid-loop.
                dbrObj.Dispose()
            End If
        End Try
    End Function


    '*****************************
    '　　参照ロジック
    '*****************************

    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String
        ' Returns one value from pTable as a string, reading only the first row that the optional
        ' pCond matches. When nothing matches, numeric items give "0" and text or date items give
        ' "", so callers can parse the result without a null check.
        Dim ret As String = ""
        Dim calcFlg As Boolean = False
        Dim dbrObj As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim dtSchema As DataTable = New DataTable
        Dim typeName As String
        Dim numFlg As Boolean = False

        '計算式の場合
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            ' An item containing +, -, * or / is treated as an expression. It is aliased as item
            ' and counted as numeric without a schema lookup.
            calcFlg = True
            numFlg = True
            pItem = pItem & " as item"
        End If

        sql = "SELECT " & pItem & " FROM " & pTable
        ' With an empty pCond there is no WHERE clause, and the value comes from whichever row the
        ' table returns first.
        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If
        sql = sql & ";"

        Try
            If Not calcFlg Then
                '項目の型を取得
                dtSchema = db.GetSchema(pTable.ToLower())
                For i As Integer = 0 To dtSchema.Rows.Count - 1
                    If dtSchema.Rows(i)("COLUMN_NAME").ToString() = pItem.ToLower() Then
                        typeName = CStr(dtSchema.Rows(i)("TYPE_NAME"))
                        ' Any type name containing char, date or time counts as text, and every
                        ' other matched type counts as numeric. For example, varchar and timestamp
                        ' are text, while numeric or integer are numeric.
                        If typeName.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           typeName.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           typeName.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           typeName.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           typeName.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            numFlg = False
                            Exit For
                        End If
                        numFlg = True
                        Exit For
                    End If
                Next
            End If

            'データを取得
            dbrObj = db.ExecuteSql2(sql, -1)

            If dbrObj.HasRows Then
                ' Only the first row is read; further matching rows are ignored.
                dbrObj.Read()
                If calcFlg Then
                    ' Expressions must be read through the item alias, because their result column
                    ' has no table column name.
                    ret = GetValue(dbrObj, "item", numFlg)
                Else
                    ret = GetValue(dbrObj, pItem, numFlg)
                End If
            ElseIf numFlg Then
                ' An empty numeric lookup yields "0", so numeric callers get a parseable value.
                ret = "0"
            Else
                ret = ""
            End If

        Catch ex As Exception
            Throw New Exception("Refer " & ex.Message, ex)
        Finally
            If dbrObj IsNot Nothing Then
                dbrObj.Dispose()
            End If
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Decimal counterpart of Refer with no schema lookup: it reads the first column of the first
    ''' row by ordinal, so the item alias only renames the column. When no row matches, ret keeps
    ''' its Decimal default of 0.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Dim ret As Decimal
        Dim dbrObj As OdbcDataReader = Nothing
        Dim sql As String = ""

        '計算式の場合
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            pItem = pItem & " as item"
        End If

        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If
        sql = sql & ";"

        Try
            'データを取得
            dbrObj = db.ExecuteSql2(sql, -1)

            If dbrObj.HasRows Then
                dbrObj.Read()
                ' A DBNull value cannot be converted by CDec. The resulting exception surfaces
                ' with the Refer2 prefix instead of returning 0.
                ret = CDec(dbrObj(0))
            End If

        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If dbrObj IsNot Nothing Then
                dbrObj.Dispose()
            End If
        End Try

        Return ret
    End Function


    '*****************************
    '　　存在チェック
    '*****************************

    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        ' pKbn = 1 returns True when at least one row matches. Any other pKbn inverts the test, so
        ' for example pKbn = 0 returns True only when no row matches.
        Dim ret As Boolean = False
        Dim sql As String = ""

        ' pData is compared as a quoted literal, with each single quote doubled so that ab'c
        ' becomes 'ab''c'. pCond, when given, is appended with AND rather than replacing the
        ' match.
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = '" & Replace(pData, "'", "''") & "'"
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"

        Try
            Dim dbrObj As OdbcDataReader = db.ExecuteSql2(sql, -1)

            ' Only HasRows is checked, so the number of matching rows does not affect the result.
            If dbrObj.HasRows Then
                If pKbn = 1 Then
                    ret = True
                Else
                    ret = False
                End If
            ElseIf pKbn = 1 Then
                ret = False
            Else
                ret = True
            End If

            ' The reader is disposed here only after HasRows has been evaluated; the function
            ' result depends on nothing read after this point.
            dbrObj.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return ret
    End Function


End Class
