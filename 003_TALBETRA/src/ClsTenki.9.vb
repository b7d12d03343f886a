' Moves aggregated figures between tables for the year key gﾈﾝﾄﾞ and the prefecture
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited either to the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (selector 0) or to the
' insurers flagged SEL = 1 in 保険者マスタ (selector 1). Each method builds a SELECT by string
' concatenation and reads it through db.ExecuteSql2. It then issues one UPDATE or INSERT per row
' through db.ExecuteSql, and on failure rethrows with the method name as a prefix. The J0604転
' methods form a pipeline around the shared SUMWORK table: 転1 empties it and seeds zeroed rows
' from JISY07041, 転2 and 転3 fill SUM columns from GETUA0 and HENKT01, and 転4 writes them back into
' JISY07041, so they must run in that order.
Imports System.Data.Odbc
Partial Public Class ClsTenki

    ''' <summary>
    ''' Sums eighteen GETUC05 columns per TCD/HCD pair over a twelve-month window and writes the
    ''' totals into the JISNC13 row for gﾈﾝﾄﾞ. Nothing is inserted, so a pair without a JISNC13 row
    ''' matches no row in the UPDATE.
    ''' </summary>
    Public Function TALRORA13転5(ByVal g選択 As Integer) As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        Dim cmdSql As String
        cmdSql = "select "
        cmdSql += " TCD   as tb1_TCD"
        cmdSql += ",HCD   as tb1_HCD"
        cmdSql += ", sum(G0C603) as tb1_G0C603"
        cmdSql += ", sum(G0C604) as tb1_G0C604"
        cmdSql += ", sum(G0C605) as tb1_G0C605"
        cmdSql += ", sum(G0C606) as tb1_G0C606"
        cmdSql += ", sum(G0C607) as tb1_G0C607"
        cmdSql += ", sum(G0C608) as tb1_G0C608"
        cmdSql += ", sum(G0C609) as tb1_G0C609"
        cmdSql += ", sum(G0C610) as tb1_G0C610"
        cmdSql += ", sum(G0C611) as tb1_G0C611"
        ' G0C612 to G0C614 are not summed, so this method leaves J6041 to J6043 of JISNC13 as they
        ' are.
        cmdSql += ", sum(G0C615) as tb1_G0C615"
        cmdSql += ", sum(G0C616) as tb1_G0C616"
        cmdSql += ", sum(G0C617) as tb1_G0C617"
        cmdSql += ", sum(G0C618) as tb1_G0C618"
        cmdSql += ", sum(G0C619) as tb1_G0C619"
        cmdSql += ", sum(G0C620) as tb1_G0C620"
        cmdSql += ", sum(G0C621) as tb1_G0C621"
        cmdSql += ", sum(G0C622) as tb1_G0C622"
        cmdSql += ", sum(G0C623) as tb1_G0C623"
        cmdSql += " from GETUC05 as tb1 "
        ' With g選択 = 0 only the current insurer is kept; with g選択 = 1 the insurers whose 保険者マスタ
        ' SEL is 1 are kept; any other value matches nothing. The window for HCD 001–299 starts
        ' one month later than for 300–887. With gﾈﾝﾄﾞ on the first of April, 001–299 reads
        ' September to the following August (+5 to +16 months) and 300–887 reads August to the
        ' following July (+4 to +15). HCD values outside both ranges are dropped.
        cmdSql += "  where tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and ((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, Me.gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, Me.gﾈﾝﾄﾞ) & "') or (tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, Me.gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, Me.gﾈﾝﾄﾞ) & "'))"  ' 2017/02/08 桁数変更対応
        cmdSql += " group by tcd, hcd;"

        Try
            odr = db.ExecuteSql2(cmdSql, -1)
            If odr.HasRows = True Then
                While (odr.Read())

                    '更新
                    Dim stSql As String = "UPDATE JISNC13 SET "
                    ' Columns map in blocks of three: G0C603–605 to J6011–J6013, 606–608 to J602x,
                    ' 609–611 to J603x, then 615–617, 618–620 and 621–623 to J605x, J606x and
                    ' J607x.
                    stSql &= " J6011 =  " & odr("tb1_G0C603").ToString
                    stSql &= ",J6012 =  " & odr("tb1_G0C604").ToString
                    stSql &= ",J6013 =  " & odr("tb1_G0C605").ToString
                    stSql &= ",J6021 =  " & odr("tb1_G0C606").ToString
                    stSql &= ",J6022 =  " & odr("tb1_G0C607").ToString
                    stSql &= ",J6023 =  " & odr("tb1_G0C608").ToString
                    stSql &= ",J6031 =  " & odr("tb1_G0C609").ToString
                    stSql &= ",J6032 =  " & odr("tb1_G0C610").ToString
                    stSql &= ",J6033 =  " & odr("tb1_G0C611").ToString
                    stSql &= ",J6051 =  " & odr("tb1_G0C615").ToString
                    stSql &= ",J6052 =  " & odr("tb1_G0C616").ToString
                    stSql &= ",J6053 =  " & odr("tb1_G0C617").ToString
                    stSql &= ",J6061 =  " & odr("tb1_G0C618").ToString
                    stSql &= ",J6062 =  " & odr("tb1_G0C619").ToString
                    stSql &= ",J6063 =  " & odr("tb1_G0C620").ToString
                    stSql &= ",J6071 =  " & odr("tb1_G0C621").ToString
                    stSql &= ",J6072 =  " & odr("tb1_G0C622").ToString
                    stSql &= ",J6073 =  " & odr("tb1_G0C623").ToString
                    ' The year in the key is gﾈﾝﾄﾞ itself, turned into text by the concatenation,
                    ' while TCD and HCD come from the grouped row.
                    stSql += " where NENDO = '" & Me.gﾈﾝﾄﾞ & "' and TCD = " & odr("tb1_TCD") & " and HCD = " & odr("tb1_HCD") & ";"
                    db.ExecuteSql(stSql, -1)

                End While
            End If

            rtn = True
        Catch ex As Exception
            ' The method name goes in front of the message and the original exception is kept as
            ' InnerException, so a caller running several steps can tell which one failed.
            Throw (New Exception("TALRORA13転5 " & ex.Message, ex))
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Copies the gﾈﾝﾄﾞ row of HENY08002 into JISY07001C for the selected insurers. Like TALRORA13転5,
    ''' it returns True or throws.
    ''' </summary>
    Public Function J0600B転(ByVal g選択 As Integer) As Boolean
        Dim odr As OdbcDataReader = Nothing    'ADD 2015/12/04
        Dim rtn As Boolean = False

        '2008/04 引数に変更
        '2008/04
        Dim cmdSql As String
        cmdSql = "select "
        cmdSql += " NENDO as tb1_NENDO"
        cmdSql += ",TCD   as tb1_TCD"
        cmdSql += ",HCD   as tb1_HCD"
        cmdSql += ", H5241 as tb1_H5241"
        cmdSql += ", H5252 as tb1_H5252"
        cmdSql += ", H5211 as tb1_H5211"
        cmdSql += ", H5272 as tb1_H5272"
        cmdSql += ", H5301 as tb1_H5301"
        cmdSql += ", H5302 as tb1_H5302"
        cmdSql += ", H5311 as tb1_H5311"
        cmdSql += ", H5312 as tb1_H5312"
        cmdSql += " from HENY08002 as tb1 "
        ' Same selector rule as TALRORA13転5, but rows are matched on NENDO = gﾈﾝﾄﾞ directly
        ' instead of a month window.
        cmdSql += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or ((select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & g選択.ToString & "= 1))"

        ''----（高齢分）-----------------
        cmdSql += " and tb1.HCD between 001 and 299 "
        '--------------------------------
        cmdSql += " ;"

        Try
            odr = db.ExecuteSql2(cmdSql, -1)
            If odr.HasRows = True Then
                While (odr.Read())

                    Dim stSql As String = "UPDATE JISY07001C SET "
                    stSql += " J5241 =  " & odr("tb1_H5241")
                    stSql += ",J5252 =  " & odr("tb1_H5252")
                    stSql += ",J5211 =  " & odr("tb1_H5211")
                    ' H5272 is written to J5212; every other column keeps its numeric suffix.
                    stSql += ",J5212 =  " & odr("tb1_H5272")
                    stSql += ",J5301 =  " & odr("tb1_H5301")
                    stSql += ",J5302 =  " & odr("tb1_H5302")
                    stSql += ",J5311 =  " & odr("tb1_H5311")
                    stSql += ",J5312 =  " & odr("tb1_H5312")
                    ' NENDO comes from the row, which the filter has already fixed to gﾈﾝﾄﾞ.
                    stSql += " where NENDO = '" & odr("tb1_NENDO") & "'" & " and TCD = " & odr("tb1_TCD") & " and HCD = " & odr("tb1_HCD") & ";"
                    db.ExecuteSql(stSql, -1)
                End While
            End If

            rtn = True

        Catch ex As Exception
            Throw (New Exception("J0600B転 " & ex.Message, ex))
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()   'ADD 2015/12/04
            End If
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' First pipeline step: inserts one SUMWORK row per matching JISY07041 row of gﾈﾝﾄﾞ in HCD
    ''' 300–887, with all twenty SUM columns set to 0; gikbn1 plays the same 0/1 role as g選択.
    ''' </summary>
    Public Function J0604転1(ByVal gikbn1 As Integer) As Boolean
        Dim odr As OdbcDataReader = Nothing    'ADD 2015/12/04
        Dim rtn As Boolean = False


        '①Workデータベースクリア 'ADD 2015/10/21
        db.ExecuteSql("Delete From SUMWORK", -1)

        Dim cmdSql As String
        cmdSql = "select "
        cmdSql += " tb1.NENDO as tb1_NENDO"
        cmdSql += ",tb1.TUKI as tb1_TUKI"
        cmdSql += ",tb1.TCD as tb1_TCD"
        cmdSql += ",tb1.HCD as tb1_HCD"
        cmdSql += ",tb1.DIV as tb1_DIV"
        cmdSql += ",tb1.CHKKEY as tb1_CHKKEY"
        cmdSql += " from JISY07041 as tb1"
        cmdSql += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or  ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"

        cmdSql += "  and  tb1.HCD between 300 and 887 "


        Try
            odr = db.ExecuteSql2(cmdSql, -1)
            If odr.HasRows = True Then
                While (odr.Read())
                    '-------------------
                    '②Workデータベースにデータ作成
                    '-------------------
                    Dim stSql As String = "insert into SUMWORK("
                    stSql += "  NENDO"
                    stSql += " ,TUKI"
                    stSql += " ,TCD"
                    stSql += " ,HCD"
                    stSql += " ,DIV"
                    stSql += " ,CHKKEY"
                    stSql += " ,SUM101"
                    stSql += " ,SUM102"
                    stSql += " ,SUM103"
                    stSql += " ,SUM104"
                    stSql += " ,SUM105"
                    stSql += " ,SUM106"
                    stSql += " ,SUM107"
                    stSql += " ,SUM108"
                    stSql += " ,SUM109"
                    stSql += " ,SUM110"
                    stSql += " ,SUM111"
                    stSql += " ,SUM112"
                    stSql += " ,SUM113"
                    stSql += " ,SUM114"
                    stSql += " ,SUM115"
                    stSql += " ,SUM116"
                    stSql += " ,SUM117"
                    stSql += " ,SUM118"
                    stSql += " ,SUM119"
                    stSql += " ,SUM120"
                    stSql += ")"
                    stSql += " values("
                    stSql += " '" & odr("tb1_NENDO") & "'"
                    ' A null TUKI is inserted as SQL null; any other value is quoted.
                    stSql += "," & IIf(IsDBNull(odr("tb1_TUKI")), "null", "'" & odr("tb1_TUKI") & "'")
                    stSql += "," & odr("tb1_TCD").ToString
                    stSql += "," & odr("tb1_HCD").ToString
                    stSql += ",'" & odr("tb1_DIV") & "'"
                    stSql += ",'" & odr("tb1_CHKKEY") & "'"
                    ' The zeros are the defaults: a pair for which 転2 or 転3 finds no source rows
                    ' keeps 0, and J0604転4 writes that 0 into JISY07041. SUM103, SUM104, SUM107,
                    ' SUM108, SUM111–SUM114 and SUM117–SUM120 are not filled by any method here.
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ",0"
                    stSql += ");"
                    db.ExecuteSql(stSql, -1)
                End While
            End If

            rtn = True
        Catch ex As Exception
            Throw (New Exception("J0604転1 " & ex.Message, ex))
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()   'ADD 2015/12/04
            End If
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Second step: for each TCD/HCD pair in SUMWORK, totals three GETUA0 columns over a
    ''' twelve-month window and stores them, with one single-month value, in SUMWORK.
    ''' </summary>
    Public Function J0604転2() As Boolean
        Dim odr As OdbcDataReader = Nothing    'ADD 2015/12/04
        Dim rtn As Boolean = False

        Dim cmdSql As String
        Dim StWkNEN11 As Date
        Dim StWkNEN22 As Date
        Dim stSql As String

        ' The window runs from March 1 two calendar years before gﾈﾝﾄﾞ to February 1 of the year
        ' before. For a gﾈﾝﾄﾞ in year Y that is Y-2/03/01 to Y-1/02/01, twelve monthly TUKI
        ' values. The string becomes a Date on assignment and turns back into text when it is
        ' concatenated into SQL.
        StWkNEN11 = CStr(DateAdd("yyyy", -2, Me.gﾈﾝﾄﾞ).ToString("yyyy") & "/03/01")
        StWkNEN22 = CStr(DateAdd("yyyy", -1, Me.gﾈﾝﾄﾞ).ToString("yyyy") & "/02/01")

        cmdSql = "select "
        cmdSql += " tb1.tcd as tb1_TCD"
        cmdSql += ",tb1.hcd as tb1_HCD"
        cmdSql += ",sum(tb1.G0A113) as tb1_G0A113"
        cmdSql += ",sum(tb1.G0A036) as tb1_G0A036"
        cmdSql += ",sum(tb1.G0A151) as tb1_G0A151"
        cmdSql += " from GETUA0 as tb1"
        ' The inner join limits the totals to pairs seeded by J0604転1, so that step must run
        ' first.
        cmdSql += " inner join (select distinct TCD, HCD from SUMWORK) as tb2 on tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        cmdSql += " where tb1.TUKI between '" & StWkNEN11 & "' and '" & StWkNEN22 & "'"
        cmdSql += " group by tb1.tcd , tb1.hcd;"

        Try
            odr = db.ExecuteSql2(cmdSql, -1)
            If odr.HasRows = True Then
                While (odr.Read())
                    '更新
                    stSql = "UPDATE SUMWORK Set "
                    ' SUM101 is not a total: it is what Refer2 returns for G0A028 at the pair's
                    ' first window month StWkNEN11 only.
                    stSql += " SUM101 =  " & Refer2("GETUA0", "G0A028", ("TCD = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD") & " And " & "TUKI" & " = " & "'" & StWkNEN11 & "'"), "")
                    stSql += ",SUM105 =  " & odr("tb1_G0A113")
                    stSql += ",SUM109 =  " & odr("tb1_G0A036")
                    stSql += ",SUM115 =  " & odr("tb1_G0A151")
                    ' The key is only TCD and HCD, so every SUMWORK row of a pair (differing in
                    ' TUKI, DIV or CHKKEY) gets the same values. Pairs with no GETUA0 rows in the
                    ' window are not updated and keep their zeros.
                    stSql += " where TCD = " & odr("tb1_TCD") & " and HCD =" & odr("tb1_HCD") & ";"
                    db.ExecuteSql(stSql, -1)
                End While
            End If
            rtn = True
        Catch ex As Exception
            Throw (New Exception("J0604転2 " & ex.Message, ex))
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()   'ADD 2015/12/04
            End If
        End Try
        Return rtn

    End Function

    ''' <summary>
    ''' Third step, the same as J0604転2 but reading HENKT01 over the same window. It fills SUM102,
    ''' SUM106, SUM110 and SUM116, the counterparts of the GETUA0-based columns.
    ''' </summary>
    Public Function J0604転3() As Boolean
        Dim odr As OdbcDataReader = Nothing    'ADD 2015/12/04
        Dim rtn As Boolean = False

        Dim cmdSql As String
        Dim StWkNEN11 As Date
        Dim StWkNEN22 As Date
        Dim stSql As String

        StWkNEN11 = CStr(DateAdd("yyyy", -2, Me.gﾈﾝﾄﾞ).ToString("yyyy") & "/03/01")
        StWkNEN22 = CStr(DateAdd("yyyy", -1, Me.gﾈﾝﾄﾞ).ToString("yyyy") & "/02/01")

        cmdSql = "select "
        cmdSql += " tb1.tcd as tb1_TCD"
        cmdSql += ",tb1.hcd as tb1_HCD"
        cmdSql += ",sum(tb1.H0294) as tb1_H0294"
        cmdSql += ",sum(tb1.H0014) as tb1_H0014"
        cmdSql += ",sum(tb1.H0105) as tb1_H0105"
        cmdSql += " from HENKT01 as tb1"
        cmdSql += " inner join (select distinct TCD, HCD from SUMWORK) as tb2 on tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        cmdSql += " where tb1.TUKI between '" & StWkNEN11 & "' and '" & StWkNEN22 & "'"
        cmdSql += " group by tb1.tcd , tb1.hcd;"

        Try
            odr = db.ExecuteSql2(cmdSql, -1)
            If odr.HasRows = True Then
                While (odr.Read())
                    '更新
                    stSql = "UPDATE SUMWORK SET "
                    ' Like SUM101, SUM102 holds a single month: the H0024 value at StWkNEN11 as
                    ' returned by Refer2.
                    stSql += " SUM102 =  " & Refer2("HENKT01", "H0024", ("TCD = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD") & " And " & "TUKI" & " = " & "'" & StWkNEN11 & "'"), "")
                    stSql += ",SUM106 =  " & odr("tb1_H0294")
                    stSql += ",SUM110 =  " & odr("tb1_H0014")
                    stSql += ",SUM116 =  " & odr("tb1_H0105")
                    stSql += " where TCD = " & odr("tb1_TCD") & " and HCD =" & odr("tb1_HCD") & ";"
                    db.ExecuteSql(stSql, -1)
                End While
            End If

            rtn = True
        Catch ex As Exception
            Throw (New Exception("J0604転3 " & ex.Message, ex))
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()   'ADD 2015/12/04
            End If
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Last step: copies the SUM columns of each SUMWORK row into JISY07041.
    ''' </summary>
    Public Function J0604転4() As Boolean
        Dim odr As OdbcDataReader = Nothing    'ADD 2015/12/04
        Dim rtn As Boolean = False

        Dim cmdSql As String
        Dim stSql As String
        Dim ｼｽﾃﾑNO As Decimal

        'システムNO
        ｼｽﾃﾑNO = Refer2("運用環境", "SYSTEM", "", "")

        cmdSql = "select "
        cmdSql += " tb1.tcd as tb1_TCD"
        cmdSql += ",tb1.hcd as tb1_HCD"
        cmdSql += ",tb1.SUM101 as tb1_SUM101"
        cmdSql += ",tb1.SUM102 as tb1_SUM102"
        cmdSql += ",tb1.SUM105 as tb1_SUM105"
        cmdSql += ",tb1.SUM106 as tb1_SUM106"
        cmdSql += ",tb1.SUM109 as tb1_SUM109"
        cmdSql += ",tb1.SUM110 as tb1_SUM110"
        cmdSql += ",tb1.SUM115 as tb1_SUM115"
        cmdSql += ",tb1.SUM116 as tb1_SUM116"
        cmdSql += ",tb1.NENDO as tb1_NENDO"
        cmdSql += " from SUMWORK as tb1;"

        Try
            odr = db.ExecuteSql2(cmdSql, -1)
            If odr.HasRows = True Then
                While (odr.Read())
                    '更新
                    stSql = "UPDATE JISY07041 SET "
                    stSql += " J5251 =  " & odr("tb1_SUM101")
                    stSql += ",J5291 =  " & odr("tb1_SUM105")
                    stSql += ",J5331 =  " & odr("tb1_SUM109")
                    stSql += ",J5441 =  " & odr("tb1_SUM115")

                    ' Only when ｼｽﾃﾑNO is 1 are J5252, J5292, J5332 and J5442 set from the J0604転3
                    ' results. Otherwise those figures stay in SUMWORK and the JISY07041 columns
                    ' keep their current values.
                    If ｼｽﾃﾑNO = 1 Then
                        stSql += ",J5252 =  " & odr("tb1_SUM102")
                        stSql += ",J5292 =  " & odr("tb1_SUM106")
                        stSql += ",J5332 =  " & odr("tb1_SUM110")
                        stSql += ",J5442 =  " & odr("tb1_SUM116")
                    End If

                    ' The key leaves out TUKI, DIV and CHKKEY, so each SUMWORK row updates every
                    ' JISY07041 row of its NENDO/TCD/HCD. Several SUMWORK rows of one pair repeat
                    ' the same UPDATE with identical values, because 転2 and 転3 gave them the same
                    ' sums.
                    stSql += " where NENDO = '" & odr("tb1_NENDO") & "' and TCD = " & odr("tb1_TCD") & " and HCD =" & odr("tb1_HCD") & ";"

                    db.ExecuteSql(stSql, -1)
                End While
            End If

            rtn = True
        Catch ex As Exception
            Throw (New Exception("J0604転4 " & ex.Message, ex))
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()   'ADD 2015/12/04
            End If
        End Try
        Return rtn
    End Function

End Class
