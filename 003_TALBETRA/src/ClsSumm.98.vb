' Updates a prefecture's summary rows in JB06011 for one fiscal year. A joined query finds the
' year's JB06011 row with HCD 888. It pairs that row with each HCD from 300 to 887 that has rows
' in both JISY0812A and JISY0912A and has J_ADD = 1 in 報告マスタ. For every pairing, the current
' JB06011 row is read again by PKSEQ, and the two source rows' values are added to it. The derived
' total columns are then rewritten. Because each pass starts from the stored values, contributions
' from several HCDs build up on the same row in turn.
Imports System.Web
Imports System.Data.Odbc

Partial Public Class ClsSumm
#Region "受信処理  JB61集75"
    ''' <summary>
    ''' JB:JISY0812A(年度、都道府県番号、コード)JB61用
    ''' JB:JISY0912A(年度、都道府県番号、コード)JB61用
    ''' 都道府県計ワーク作成
    ''' </summary>
    Public Function JB61集75() As Boolean
        ' The outer reader holds the joined pairings and stays open for the whole loop.
        Dim reader01 As OdbcDataReader = Nothing
        ' The inner reader is opened again on every pass for the single target row.
        Dim reader02 As OdbcDataReader = Nothing

        ' Every path below either returns True or throws, so this initial value is never what the
        ' caller gets.
        JB61集75 = False
        ' Each result row carries the target's PKSEQ plus the same fourteen J-columns from each
        ' source table, aliased tb2_ and tb3_ so both sets can be read side by side.
        Dim sqlstr As String = "select "
        sqlstr &= " tb1.PKSEQ as tb1_PKSEQ"
        sqlstr &= ",tb2.J0021 as tb2_J0021"
        sqlstr &= ",tb2.J0018 as tb2_J0018"
        sqlstr &= ",tb2.J0019 as tb2_J0019"
        sqlstr &= ",tb2.J0017 as tb2_J0017"
        sqlstr &= ",tb2.J0025 as tb2_J0025"
        sqlstr &= ",tb2.J0028 as tb2_J0028"
        sqlstr &= ",tb2.J0038 as tb2_J0038"
        sqlstr &= ",tb2.J0048 as tb2_J0048"
        sqlstr &= ",tb2.J0049 as tb2_J0049"
        sqlstr &= ",tb2.J0047 as tb2_J0047"
        sqlstr &= ",tb2.J0058 as tb2_J0058"
        sqlstr &= ",tb2.J0059 as tb2_J0059"
        sqlstr &= ",tb2.J0057 as tb2_J0057"
        sqlstr &= ",tb2.J0039 as tb2_J0039"
        sqlstr &= ",tb2.J0037 as tb2_J0037"
        sqlstr &= ",tb3.J0021 as tb3_J0021"
        sqlstr &= ",tb3.J0018 as tb3_J0018"
        sqlstr &= ",tb3.J0019 as tb3_J0019"
        sqlstr &= ",tb3.J0017 as tb3_J0017"
        sqlstr &= ",tb3.J0025 as tb3_J0025"
        sqlstr &= ",tb3.J0028 as tb3_J0028"
        sqlstr &= ",tb3.J0038 as tb3_J0038"
        sqlstr &= ",tb3.J0048 as tb3_J0048"
        sqlstr &= ",tb3.J0049 as tb3_J0049"
        sqlstr &= ",tb3.J0047 as tb3_J0047"
        sqlstr &= ",tb3.J0058 as tb3_J0058"
        sqlstr &= ",tb3.J0059 as tb3_J0059"
        sqlstr &= ",tb3.J0057 as tb3_J0057"
        sqlstr &= ",tb3.J0039 as tb3_J0039"
        sqlstr &= ",tb3.J0037 as tb3_J0037"
        sqlstr &= " from JB06011 as tb1"
        ' Joining both source tables on NENDO and TCD, and later on tb2.HCD = tb3.HCD, means an
        ' HCD shows up only if it has a row in each table. Each qualifying HCD yields one row here
        ' for the same target PKSEQ.
        sqlstr &= " inner join JISY0812A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        sqlstr &= " inner join JISY0912A as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' The year is inserted as a quoted string literal and the prefecture number as a bare
        ' number, both taken from the shared globals gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Only HCDs whose
        ' 報告マスタ entry has J_ADD = 1 are counted.
        sqlstr &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & " and  tb1.HCD = 888" _
                & " and  tb1.NENDO = tb2.NENDO " _
                & " and  tb1.TCD = tb2.TCD " _
                & " and  tb1.NENDO = tb3.NENDO " _
                & " and  tb1.TCD = tb3.TCD " _
                & " and  tb2.HCD between 300 and 887 " _
                & " and  tb2.HCD = tb3.HCD " _
                & " and   (select J_ADD from 報告マスタ where " _
                & " TCD = tb2.TCD " _
                & " and  HCD = tb2.HCD)  = 1"

        Try
            ' If nothing matches, the loop is skipped and the method returns True without writing
            ' anything.
            reader01 = db.ExecuteSql2(sqlstr)
            If reader01.HasRows = True Then
                While reader01.Read
                    ' The target row is read again on every pass rather than once before the loop.
                    ' That way each addition builds on the values the previous pass's UPDATE
                    ' stored. For example, if two HCDs each add 5 to JB0011, the row ends up 10
                    ' higher, not 5.
                    sqlstr = "select "

                    sqlstr &= " tb1.NENDO as tb1_NENDO"
                    sqlstr &= ",tb1.TCD as tb1_TCD"
                    sqlstr &= ",tb1.HCD as tb1_HCD"
                    sqlstr &= ",tb1.DIV as tb1_DIV"
                    sqlstr &= ",tb1.CHKKEY as tb1_CHKKEY"
                    sqlstr &= ",tb1.JB0011 as tb1_JB0011"
                    sqlstr &= ",tb1.JB0012 as tb1_JB0012"
                    sqlstr &= ",tb1.JB0013 as tb1_JB0013"
                    sqlstr &= ",tb1.JB0021 as tb1_JB0021"
                    sqlstr &= ",tb1.JB0022 as tb1_JB0022"
                    sqlstr &= ",tb1.JB0023 as tb1_JB0023"
                    sqlstr &= ",tb1.JB0024 as tb1_JB0024"
                    sqlstr &= ",tb1.JB0025 as tb1_JB0025"
                    sqlstr &= ",tb1.JB0026 as tb1_JB0026"
                    sqlstr &= ",tb1.JB0028 as tb1_JB0028"
                    sqlstr &= ",tb1.JB0031 as tb1_JB0031"
                    sqlstr &= ",tb1.JB0032 as tb1_JB0032"
                    sqlstr &= ",tb1.JB0033 as tb1_JB0033"
                    sqlstr &= ",tb1.JB0034 as tb1_JB0034"
                    sqlstr &= ",tb1.JB0035 as tb1_JB0035"
                    sqlstr &= ",tb1.JB0036 as tb1_JB0036"
                    sqlstr &= ",tb1.JB0038 as tb1_JB0038"
                    sqlstr &= ",tb1.JB0043 as tb1_JB0043"
                    sqlstr &= ",tb1.JB0044 as tb1_JB0044"
                    sqlstr &= ",tb1.JB0045 as tb1_JB0045"
                    sqlstr &= ",tb1.JB0046 as tb1_JB0046"
                    sqlstr &= ",tb1.JB0047 as tb1_JB0047"
                    sqlstr &= ",tb1.JB0048 as tb1_JB0048"
                    sqlstr &= ",tb1.JB0051 as tb1_JB0051"
                    sqlstr &= ",tb1.JB0052 as tb1_JB0052"
                    sqlstr &= ",tb1.JB0053 as tb1_JB0053"
                    sqlstr &= ",tb1.JB0054 as tb1_JB0054"
                    sqlstr &= ",tb1.JB0055 as tb1_JB0055"
                    sqlstr &= ",tb1.JB0056 as tb1_JB0056"
                    sqlstr &= ",tb1.JB0057 as tb1_JB0057"
                    sqlstr &= ",tb1.JB0058 as tb1_JB0058"
                    sqlstr &= ",tb1.JB0061 as tb1_JB0061"
                    sqlstr &= ",tb1.JB0062 as tb1_JB0062"
                    sqlstr &= ",tb1.JB0063 as tb1_JB0063"
                    sqlstr &= ",tb1.JB0064 as tb1_JB0064"
                    sqlstr &= ",tb1.JB0065 as tb1_JB0065"
                    sqlstr &= ",tb1.JB0066 as tb1_JB0066"
                    sqlstr &= ",tb1.JB0067 as tb1_JB0067"
                    sqlstr &= ",tb1.JB0068 as tb1_JB0068"
                    sqlstr &= ",tb1.JB0071 as tb1_JB0071"
                    sqlstr &= ",tb1.JB0072 as tb1_JB0072"
                    sqlstr &= ",tb1.JB0073 as tb1_JB0073"
                    sqlstr &= ",tb1.JB0081 as tb1_JB0081"
                    sqlstr &= ",tb1.JB0082 as tb1_JB0082"
                    sqlstr &= ",tb1.JB0083 as tb1_JB0083"
                    sqlstr &= ",tb1.JB0091 as tb1_JB0091"
                    sqlstr &= ",tb1.JB0092 as tb1_JB0092"
                    sqlstr &= ",tb1.JB0093 as tb1_JB0093"
                    sqlstr &= " from JB06011 as tb1"

                    ' The lookup is by primary key, so it returns the single target row.
                    sqlstr += " where PKSEQ = " & reader01.Item("tb1_PKSEQ") & ";"

                    reader02 = db.ExecuteSql2(sqlstr)

                    ' All later Item lookups on reader02 assume this row was found.
                    reader02.Read()
                    ' The choice of columns depends on whether the two J0021 values sum to zero.
                    ' Zero sends the J0018/J0019/J0017 and J0048/J0049/J0047/J0058/J0059/J0057
                    ' sums to the 表01 and 表04 columns. Non-zero sends them to the 表02 and 表05
                    ' columns. For example, tb2_J0021 = 0 and tb3_J0021 = 0 add to JB0011..13 and
                    ' JB0043..48. tb2_J0021 = 2 instead adds to JB0021..23 and JB0053..58. In
                    ' every case one group gets the sums and the other keeps its stored value.
                    Dim 事業所加算 As Decimal = reader01.Item("tb2_J0021") + reader01.Item("tb3_J0021")
                    ' IIf evaluates both branches before choosing. Both sums are therefore
                    ' computed even though only one result is used.
                    Dim データ行数_表01_代表_JB0011 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0011") + reader01.Item("tb2_J0018") + reader01.Item("tb3_J0018"), reader02.Item("tb1_JB0011"))
                    Dim データ行数_表01_代表_JB0012 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0012") + reader01.Item("tb2_J0019") + reader01.Item("tb3_J0019"), reader02.Item("tb1_JB0012"))
                    Dim データ行数_表01_代表_JB0013 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0013") + reader01.Item("tb2_J0017") + reader01.Item("tb3_J0017"), reader02.Item("tb1_JB0013"))
                    ' The same J0018/J0019/J0017 sums go here as to JB0011..13, but only in the
                    ' non-zero case. So a given HCD adds to exactly one of the two groups.
                    Dim データ行数_表02_代表_JB0021 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0021") + reader01.Item("tb2_J0018") + reader01.Item("tb3_J0018"), reader02.Item("tb1_JB0021"))
                    Dim データ行数_表02_代表_JB0022 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0022") + reader01.Item("tb2_J0019") + reader01.Item("tb3_J0019"), reader02.Item("tb1_JB0022"))
                    Dim データ行数_表02_代表_JB0023 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0023") + reader01.Item("tb2_J0017") + reader01.Item("tb3_J0017"), reader02.Item("tb1_JB0023"))
                    ' The non-zero case also adds J0021 minus J0025 from each table. For example,
                    ' tb2 values 4 and 1 with tb3 values 2 and 2 add 3 + 0 = 3 to JB0024.
                    Dim データ行数_表02_代表_JB0024 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0024") + (reader01.Item("tb2_J0021") - reader01.Item("tb2_J0025")) + (reader01.Item("tb3_J0021") - reader01.Item("tb3_J0025")), reader02.Item("tb1_JB0024"))
                    ' JB0025 is read but never changed by this method. It is only copied into
                    ' JB0035 below.
                    Dim データ行数_表02_代表_JB0025 As Decimal = reader02.Item("tb1_JB0025")
                    Dim データ行数_表02_代表_JB0026 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0026") + reader01.Item("tb2_J0028") + reader01.Item("tb3_J0028"), reader02.Item("tb1_JB0026"))
                    Dim データ行数_表02_代表_JB0028 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0028") + reader01.Item("tb2_J0038") + reader01.Item("tb3_J0038"), reader02.Item("tb1_JB0028"))
                    ' J0048/J0049/J0047 feed JB0043..45 and J0058/J0059/J0057 feed JB0046..48, all
                    ' only in the zero case. In the non-zero case these same sources feed
                    ' JB0053..58.
                    Dim データ行数_表04_JB0043 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0043") + reader01.Item("tb2_J0048") + reader01.Item("tb3_J0048"), reader02.Item("tb1_JB0043"))
                    Dim データ行数_表04_JB0044 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0044") + reader01.Item("tb2_J0049") + reader01.Item("tb3_J0049"), reader02.Item("tb1_JB0044"))
                    Dim データ行数_表04_JB0045 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0045") + reader01.Item("tb2_J0047") + reader01.Item("tb3_J0047"), reader02.Item("tb1_JB0045"))
                    Dim データ行数_表04_JB0046 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0046") + reader01.Item("tb2_J0058") + reader01.Item("tb3_J0058"), reader02.Item("tb1_JB0046"))
                    Dim データ行数_表04_JB0047 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0047") + reader01.Item("tb2_J0059") + reader01.Item("tb3_J0059"), reader02.Item("tb1_JB0047"))
                    Dim データ行数_表04_JB0048 As Decimal = IIf(事業所加算 = 0, reader02.Item("tb1_JB0048") + reader01.Item("tb2_J0057") + reader01.Item("tb3_J0057"), reader02.Item("tb1_JB0048"))
                    ' 表05 also receives J0039 and J0037 into JB0051/52. These two have no 表04
                    ' counterpart, so in the zero case nothing is added from them.
                    Dim データ行数_表05_JB0051 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0051") + reader01.Item("tb2_J0039") + reader01.Item("tb3_J0039"), reader02.Item("tb1_JB0051"))
                    Dim データ行数_表05_JB0052 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0052") + reader01.Item("tb2_J0037") + reader01.Item("tb3_J0037"), reader02.Item("tb1_JB0052"))
                    Dim データ行数_表05_JB0053 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0053") + reader01.Item("tb2_J0048") + reader01.Item("tb3_J0048"), reader02.Item("tb1_JB0053"))
                    Dim データ行数_表05_JB0054 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0054") + reader01.Item("tb2_J0049") + reader01.Item("tb3_J0049"), reader02.Item("tb1_JB0054"))
                    Dim データ行数_表05_JB0055 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0055") + reader01.Item("tb2_J0047") + reader01.Item("tb3_J0047"), reader02.Item("tb1_JB0055"))
                    Dim データ行数_表05_JB0056 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0056") + reader01.Item("tb2_J0058") + reader01.Item("tb3_J0058"), reader02.Item("tb1_JB0056"))
                    Dim データ行数_表05_JB0057 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0057") + reader01.Item("tb2_J0059") + reader01.Item("tb3_J0059"), reader02.Item("tb1_JB0057"))
                    Dim データ行数_表05_JB0058 As Decimal = IIf(事業所加算 <> 0, reader02.Item("tb1_JB0058") + reader01.Item("tb2_J0057") + reader01.Item("tb3_J0057"), reader02.Item("tb1_JB0058"))
                    ' These three sums use the already-updated values. They are also written to
                    ' JB0071..73 and included in the JB0091..93 totals.
                    Dim f上記以外_人員63 As Decimal = データ行数_表01_代表_JB0011 + データ行数_表04_JB0043 + データ行数_表04_JB0046
                    Dim f上記以外_実人員63 As Decimal = データ行数_表01_代表_JB0012 + データ行数_表04_JB0044 + データ行数_表04_JB0047
                    Dim f上記以外_勤務時間63 As Decimal = データ行数_表01_代表_JB0013 + データ行数_表04_JB0045 + データ行数_表04_JB0048
                    ' Likewise reused in JB0081..83 and JB0091..93. The person count draws on
                    ' JB0026 and JB0028 as well as JB0021, so it has one more term than the other
                    ' two.
                    Dim f再掲_人員63 As Decimal = データ行数_表02_代表_JB0021 + データ行数_表02_代表_JB0026 + データ行数_表02_代表_JB0028 _
                                        + データ行数_表05_JB0053 + データ行数_表05_JB0056
                    Dim f再掲_実人員63 As Decimal = データ行数_表02_代表_JB0022 + データ行数_表05_JB0051 + データ行数_表05_JB0054 + データ行数_表05_JB0057
                    Dim f再掲_勤務時間63 As Decimal = データ行数_表02_代表_JB0023 + データ行数_表05_JB0052 + データ行数_表05_JB0055 + データ行数_表05_JB0058

                    ' All columns of the target row are rewritten in one statement. Values are
                    ' inserted as literals using the default string conversion of each sum.
                    sqlstr = "UPDATE JB06011 SET "
                    ' These IIf expressions repeat the calculations of the データ行数 variables above.
                    ' A change to one must be mirrored in the other, or the stored columns will
                    ' disagree with the totals built from the variables.
                    sqlstr += " JB0011 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0011") + reader01.Item("tb2_J0018") + reader01.Item("tb3_J0018"), reader02.Item("tb1_JB0011"))
                    sqlstr += ",JB0012 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0012") + reader01.Item("tb2_J0019") + reader01.Item("tb3_J0019"), reader02.Item("tb1_JB0012"))
                    sqlstr += ",JB0013 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0013") + reader01.Item("tb2_J0017") + reader01.Item("tb3_J0017"), reader02.Item("tb1_JB0013"))
                    sqlstr += ",JB0021 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0021") + reader01.Item("tb2_J0018") + reader01.Item("tb3_J0018"), reader02.Item("tb1_JB0021"))
                    sqlstr += ",JB0022 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0022") + reader01.Item("tb2_J0019") + reader01.Item("tb3_J0019"), reader02.Item("tb1_JB0022"))
                    sqlstr += ",JB0023 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0023") + reader01.Item("tb2_J0017") + reader01.Item("tb3_J0017"), reader02.Item("tb1_JB0023"))
                    sqlstr += ",JB0024 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0024") + (reader01.Item("tb2_J0021") - reader01.Item("tb2_J0025")) + (reader01.Item("tb3_J0021") - reader01.Item("tb3_J0025")), reader02.Item("tb1_JB0024"))
                    sqlstr += ",JB0026 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0026") + reader01.Item("tb2_J0028") + reader01.Item("tb3_J0028"), reader02.Item("tb1_JB0026"))
                    sqlstr += ",JB0028 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0028") + reader01.Item("tb2_J0038") + reader01.Item("tb3_J0038"), reader02.Item("tb1_JB0028"))
                    ' JB0031..33 add the 表01 and 表02 values; only one of the two grew on this
                    ' pass. For example, a new JB0011 of 10 and an unchanged JB0021 of 4 give
                    ' JB0031 = 14.
                    sqlstr &= ",JB0031 =  " & データ行数_表01_代表_JB0011 + データ行数_表02_代表_JB0021
                    sqlstr &= ",JB0032 =  " & データ行数_表01_代表_JB0012 + データ行数_表02_代表_JB0022
                    sqlstr &= ",JB0033 =  " & データ行数_表01_代表_JB0013 + データ行数_表02_代表_JB0023
                    ' JB0034..38 copy the 表02 values, with JB0037 left untouched.
                    sqlstr &= ",JB0034 =  " & データ行数_表02_代表_JB0024
                    sqlstr &= ",JB0035 =  " & データ行数_表02_代表_JB0025
                    sqlstr &= ",JB0036 =  " & データ行数_表02_代表_JB0026
                    sqlstr &= ",JB0038 =  " & データ行数_表02_代表_JB0028
                    sqlstr += ",JB0043 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0043") + reader01.Item("tb2_J0048") + reader01.Item("tb3_J0048"), reader02.Item("tb1_JB0043"))
                    sqlstr += ",JB0044 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0044") + reader01.Item("tb2_J0049") + reader01.Item("tb3_J0049"), reader02.Item("tb1_JB0044"))
                    sqlstr += ",JB0045 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0045") + reader01.Item("tb2_J0047") + reader01.Item("tb3_J0047"), reader02.Item("tb1_JB0045"))
                    sqlstr += ",JB0046 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0046") + reader01.Item("tb2_J0058") + reader01.Item("tb3_J0058"), reader02.Item("tb1_JB0046"))
                    sqlstr += ",JB0047 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0047") + reader01.Item("tb2_J0059") + reader01.Item("tb3_J0059"), reader02.Item("tb1_JB0047"))
                    sqlstr += ",JB0048 =  " & IIf(事業所加算 = 0, reader02.Item("tb1_JB0048") + reader01.Item("tb2_J0057") + reader01.Item("tb3_J0057"), reader02.Item("tb1_JB0048"))
                    sqlstr += ",JB0051 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0051") + reader01.Item("tb2_J0039") + reader01.Item("tb3_J0039"), reader02.Item("tb1_JB0051"))
                    sqlstr += ",JB0052 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0052") + reader01.Item("tb2_J0037") + reader01.Item("tb3_J0037"), reader02.Item("tb1_JB0052"))
                    sqlstr += ",JB0053 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0053") + reader01.Item("tb2_J0048") + reader01.Item("tb3_J0048"), reader02.Item("tb1_JB0053"))
                    sqlstr += ",JB0054 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0054") + reader01.Item("tb2_J0049") + reader01.Item("tb3_J0049"), reader02.Item("tb1_JB0054"))
                    sqlstr += ",JB0055 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0055") + reader01.Item("tb2_J0047") + reader01.Item("tb3_J0047"), reader02.Item("tb1_JB0055"))
                    sqlstr += ",JB0056 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0056") + reader01.Item("tb2_J0058") + reader01.Item("tb3_J0058"), reader02.Item("tb1_JB0056"))
                    sqlstr += ",JB0057 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0057") + reader01.Item("tb2_J0059") + reader01.Item("tb3_J0059"), reader02.Item("tb1_JB0057"))
                    sqlstr += ",JB0058 =  " & IIf(事業所加算 <> 0, reader02.Item("tb1_JB0058") + reader01.Item("tb2_J0057") + reader01.Item("tb3_J0057"), reader02.Item("tb1_JB0058"))
                    ' JB0061/62 mirror JB0051/52 alone, because 表04 has no matching column to add.
                    sqlstr &= ",JB0061 =  " & データ行数_表05_JB0051
                    sqlstr &= ",JB0062 =  " & データ行数_表05_JB0052
                    ' JB0063..68 add each 表04 column to its 表05 counterpart, one pair per column.
                    sqlstr &= ",JB0063 =  " & データ行数_表04_JB0043 + データ行数_表05_JB0053
                    sqlstr &= ",JB0064 =  " & データ行数_表04_JB0044 + データ行数_表05_JB0054
                    sqlstr &= ",JB0065 =  " & データ行数_表04_JB0045 + データ行数_表05_JB0055
                    sqlstr &= ",JB0066 =  " & データ行数_表04_JB0046 + データ行数_表05_JB0056
                    sqlstr &= ",JB0067 =  " & データ行数_表04_JB0047 + データ行数_表05_JB0057
                    sqlstr &= ",JB0068 =  " & データ行数_表04_JB0048 + データ行数_表05_JB0058
                    ' Same values as f上記以外_人員63, 実人員63 and 勤務時間63, written out again.
                    sqlstr &= ",JB0071 =  " & データ行数_表01_代表_JB0011 + データ行数_表04_JB0043 + データ行数_表04_JB0046
                    sqlstr &= ",JB0072 =  " & データ行数_表01_代表_JB0012 + データ行数_表04_JB0044 + データ行数_表04_JB0047
                    sqlstr &= ",JB0073 =  " & データ行数_表01_代表_JB0013 + データ行数_表04_JB0045 + データ行数_表04_JB0048
                    ' Same values as the three f再掲 sums.
                    sqlstr &= ",JB0081 =  " & データ行数_表02_代表_JB0021 + データ行数_表02_代表_JB0026 + データ行数_表02_代表_JB0028 + データ行数_表05_JB0053 + データ行数_表05_JB0056
                    sqlstr &= ",JB0082 =  " & データ行数_表02_代表_JB0022 + データ行数_表05_JB0051 + データ行数_表05_JB0054 + データ行数_表05_JB0057
                    sqlstr &= ",JB0083 =  " & データ行数_表02_代表_JB0023 + データ行数_表05_JB0052 + データ行数_表05_JB0055 + データ行数_表05_JB0058
                    ' The grand totals add the two groups for persons, actual persons and working
                    ' hours. For example, f上記以外_人員63 = 12 and f再掲_人員63 = 7 give JB0091 = 19.
                    sqlstr &= ",JB0091 =  " & f上記以外_人員63 + f再掲_人員63
                    sqlstr &= ",JB0092 =  " & f上記以外_実人員63 + f再掲_実人員63
                    sqlstr &= ",JB0093 =  " & f上記以外_勤務時間63 + f再掲_勤務時間63
                    ' Only the target row is updated; the source tables and the other JB06011 rows
                    ' are left unchanged.
                    sqlstr += " where PKSEQ = " & reader01.Item("tb1_PKSEQ") & ";"

                    ' This write must finish before the next pass reads the row again, or that
                    ' pass would add to stale values.
                    db.ExecuteSql(sqlstr)

                    ' The inner reader is released each pass so the next pass can reuse the
                    ' variable for a fresh read.
                    reader02.Dispose()
                End While
            End If

            ' True means every pairing was processed, including the case where there were none.
            Return True

        Catch ex As Exception
            ' Any failure is rethrown with the method name in front of the message and the
            ' original exception kept as the inner exception. Updates already run for earlier
            ' pairings are not reversed here.
            Throw New Exception("JB61集75 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finishes or fails part way.
            If reader02 IsNot Nothing Then reader02.Dispose()
            If reader01 IsNot Nothing Then reader01.Dispose()
        End Try
    End Function
#End Region

End Class
