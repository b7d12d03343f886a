' Builds one SQL query for each of three report names (GBS印82, GBS印92, GBS印822) and passes the
' name and query text to PrintExec, which returns whether printing succeeded. Each query joins
' GETUB0 to GETUB02 and adds lookup data: insurer and prefecture names, a status row from 状況県F,
' and era rows from GENGO. All three read the shared fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so those fields must be set before any of these functions runs. The
' filter values are pasted directly into the SQL text rather than passed as parameters.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    '''　GBS印82クエリー
    ''' </summary>
    ''' <returns></returns>
    Public Function GBS印82_Print() As Boolean

        ' The result starts as False and becomes True only when PrintExec reports success, so
        ' every other path returns False.
        GBS印82_Print = False

        Dim strSQL As String = ""

        strSQL = "select "

        ' Each column gets an alias prefixed with its table alias. This keeps columns that share a
        ' name apart in the result, for example TNM from both hm1 and tm1.
        strSQL += " tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.G0B023 as tb1_G0B023"
        strSQL += ",tb1.G0B024 as tb1_G0B024"
        strSQL += ",tb1.G0B025 as tb1_G0B025"
        strSQL += ",tb1.G0B028 as tb1_G0B028"
        strSQL += ",tb1.G0B030 as tb1_G0B030"
        strSQL += ",tb1.G0B205 as tb1_G0B205"
        strSQL += ",tb1.G0B215 as tb1_G0B215"
        strSQL += ",tb1.G0B036 as tb1_G0B036"
        strSQL += ",tb1.G0B038 as tb1_G0B038"
        strSQL += ",tb1.G0B039 as tb1_G0B039"
        strSQL += ",tb1.G0B040 as tb1_G0B040"
        strSQL += ",tb1.G0B041 as tb1_G0B041"
        strSQL += ",tb1.G0B042 as tb1_G0B042"
        strSQL += ",tb1.G0B043 as tb1_G0B043"
        strSQL += ",tb1.G0B044 as tb1_G0B044"
        strSQL += ",tb1.G0B071 as tb1_G0B071"
        strSQL += ",tb1.G0B072 as tb1_G0B072"
        strSQL += ",tb1.G0B073 as tb1_G0B073"
        strSQL += ",tb1.G0B074 as tb1_G0B074"
        strSQL += ",tb1.G0B075 as tb1_G0B075"
        strSQL += ",tb1.G0B152 as tb1_G0B152"
        strSQL += ",tb1.G0B154 as tb1_G0B154"
        strSQL += ",tb1.G0B077 as tb1_G0B077"
        strSQL += ",tb1.G0B078 as tb1_G0B078"
        strSQL += ",tb1.G0B079 as tb1_G0B079"
        strSQL += ",tb1.G0B080 as tb1_G0B080"
        strSQL += ",tb1.G0B084 as tb1_G0B084"
        strSQL += ",tb1.G0B085 as tb1_G0B085"
        strSQL += ",tb1.G0B179 as tb1_G0B179"
        strSQL += ",tb1.G0B217 as tb1_G0B217"
        strSQL += ",tb1.G0B090 as tb1_G0B090"
        strSQL += ",tb1.G0B091 as tb1_G0B091"
        strSQL += ",tb1.G0B092 as tb1_G0B092"
        strSQL += ",tb1.G0B093 as tb1_G0B093"
        strSQL += ",tb1.G0B094 as tb1_G0B094"
        strSQL += ",tb1.G0B095 as tb1_G0B095"
        strSQL += ",tb1.G0B174 as tb1_G0B174"
        strSQL += ",tb1.G0B175 as tb1_G0B175"
        strSQL += ",tb1.G0B186 as tb1_G0B186"
        strSQL += ",tb1.G0B190 as tb1_G0B190"
        strSQL += ",tb1.G0B191 as tb1_G0B191"
        strSQL += ",tb1.G0B192 as tb1_G0B192"
        strSQL += ",tb1.G0B195 as tb1_G0B195"
        strSQL += ",tb1.G0B200 as tb1_G0B200"
        strSQL += ",tb1.G0B201 as tb1_G0B201"
        strSQL += ",tb1.G0B185 as tb1_G0B185"
        strSQL += ",tb1.G0B207 as tb1_G0B207"
        strSQL += ",tb1.G0B037 as tb1_G0B037"
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"
        ' These GETUB02 columns come from the same year, month, prefecture and insurer row as the
        ' GETUB0 columns above, because of the four-key inner join below.
        strSQL += ",tb2.G0B328 as tb2_G0B328"
        strSQL += ",tb2.G0B331 as tb2_G0B331"
        strSQL += ",tb2.G0B231 as tb2_G0B231"
        strSQL += ",tb2.G0B260 as tb2_G0B260"
        strSQL += ",tb2.G0B220 as tb2_G0B220"
        strSQL += ",tb2.G0B222 as tb2_G0B222"
        strSQL += ",tb2.G0B223 as tb2_G0B223"
        strSQL += ",tb2.G0B224 as tb2_G0B224"
        strSQL += ",tb2.G0B226 as tb2_G0B226"
        strSQL += ",tb2.G0B228 as tb2_G0B228"
        strSQL += ",tb2.G0B229 as tb2_G0B229"
        strSQL += ",tb2.G0B235 as tb2_G0B235"
        strSQL += ",tb2.G0B236 as tb2_G0B236"
        strSQL += ",tb2.G0B237 as tb2_G0B237"
        strSQL += ",tb2.G0B329 as tb2_G0B329"
        strSQL += ",tb2.G0B241 as tb2_G0B241"
        strSQL += ",tb2.G0B243 as tb2_G0B243"
        strSQL += ",tb2.G0B244 as tb2_G0B244"
        strSQL += ",tb2.G0B246 as tb2_G0B246"
        strSQL += ",tb2.G0B248 as tb2_G0B248"
        strSQL += ",tb2.G0B249 as tb2_G0B249"
        strSQL += ",tb2.G0B250 as tb2_G0B250"
        strSQL += ",tb2.G0B251 as tb2_G0B251"
        strSQL += ",tb2.G0B252 as tb2_G0B252"
        strSQL += ",tb2.G0B253 as tb2_G0B253"
        strSQL += ",tb2.G0B254 as tb2_G0B254"
        strSQL += ",tb2.G0B255 as tb2_G0B255"
        strSQL += ",tb2.G0B256 as tb2_G0B256"
        strSQL += ",tb2.G0B257 as tb2_G0B257"
        strSQL += ",tb2.G0B258 as tb2_G0B258"
        strSQL += ",tb2.G0B259 as tb2_G0B259"
        strSQL += ",tb2.G0B299 as tb2_G0B299"
        strSQL += ",tb2.G0B332 as tb2_G0B332"
        strSQL += ",tb2.G0B330 as tb2_G0B330"
        strSQL += ",tb2.G0B334 as tb2_G0B334"
        strSQL += ",tb2.G0B333 as tb2_G0B333"
        strSQL += ",tb2.G0B316 as tb2_G0B316"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' The code shows the old insurer number when it is greater than zero and the current
        ' number otherwise, padded to three digits with the FM modifier, which drops the leading
        ' blank. For example, an oldhcd of 0 with hcd 5 gives "005". When no hm1 row matches, both
        ' values are null and so is the result.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' These status columns come from the jm1 subquery and are null when it has no matching
        ' row.
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1 is the era row for the year date and gm2 is the era row for the month date. Either
        ' can be null if no GENGO range covers that date.
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += " from GETUB0 as tb1"
        ' This is an inner join, so a GETUB0 row appears only if GETUB02 has a row with the same
        ' TCD, HCD, NENDO and TUKI.
        strSQL += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' The insurer master is left-joined, so a row with no master entry is still returned, with
        ' null name and code columns.
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping removes rows of 状況県F that are identical in every listed column, so exact
        ' duplicates do not repeat the report rows. The join always takes the HCD 0 row with DIV
        ' 'G', whatever the report row's own HCD is, so the status shown is the prefecture-level
        ' one.
        strSQL += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' The era is found by comparing yyyyMMdd strings with SDATE and EDATE. Fixed-width digit
        ' strings sort the same way as the dates, so the range test picks the era that contains
        ' the date.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Here NENDO and TUKI get Visual Basic's default Date-to-String conversion, not the
        ' yyyyMMdd format used in the era joins. gikbn1 is inserted as a literal, so "0 = 0" or "1
        ' = 1" becomes a constant test that switches between the two branches. Because HCD must
        ' also be 888, the gikbn1 = 0 branch matches only when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 888 (with 12, no
        ' rows match). The gikbn1 = 1 branch needs the master's SEL to be 1 for HCD 888.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and  (tb1.HCD = 888) " & _
                    " and  (( " & gikbn1.ToString & " = 0 " & _
                    " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or " & _
                    " ( " & gikbn1.ToString & "= 1 " & _
               " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' TCD is fixed by the where clause, so the rows effectively come out in HCD order.
        strSQL += " order by tb1.tcd, tb1.hcd"
        strSQL += ";"

        Try

            ' PrintExec receives the report name and the finished SQL. This method's result
            ' depends only on what PrintExec returns.
            If PrintExec("GBS印82", strSQL) = True Then
                GBS印82_Print = True
            End If

        Catch ex As Exception
            ' Any failure is rethrown with the report name placed directly before the original
            ' message, with no separator, and the original exception kept as the inner exception.
            Throw New Exception("GBS印82" & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    '''　GBS印92クエリー
    ''' </summary>
    ''' <returns></returns>
    Public Function GBS印92_Print() As Boolean

        ' Follows the same pattern as GBS印82_Print, but selects a different set of GETUB02 columns
        ' and adds a third era lookup based on a computed date.
        GBS印92_Print = False

        Dim strSQL As String = ""

        strSQL = "select "

        '//tabel1
        strSQL += " tb1.TUKI as tb1_TUKI"
        ' The GETUB0 columns overlap heavily with GBS印82 but appear in a different order, so any
        ' consumer that reads by position would see a different layout than for GBS印82.
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.G0B023 as tb1_G0B023"
        strSQL += ",tb1.G0B036 as tb1_G0B036"
        strSQL += ",tb1.G0B037 as tb1_G0B037"
        strSQL += ",tb1.G0B038 as tb1_G0B038"
        strSQL += ",tb1.G0B039 as tb1_G0B039"
        strSQL += ",tb1.G0B040 as tb1_G0B040"
        strSQL += ",tb1.G0B041 as tb1_G0B041"
        strSQL += ",tb1.G0B042 as tb1_G0B042"
        strSQL += ",tb1.G0B043 as tb1_G0B043"
        strSQL += ",tb1.G0B044 as tb1_G0B044"
        strSQL += ",tb1.G0B071 as tb1_G0B071"
        strSQL += ",tb1.G0B072 as tb1_G0B072"
        strSQL += ",tb1.G0B073 as tb1_G0B073"
        strSQL += ",tb1.G0B074 as tb1_G0B074"
        strSQL += ",tb1.G0B075 as tb1_G0B075"
        strSQL += ",tb1.G0B152 as tb1_G0B152"
        strSQL += ",tb1.G0B154 as tb1_G0B154"
        strSQL += ",tb1.G0B077 as tb1_G0B077"
        strSQL += ",tb1.G0B078 as tb1_G0B078"
        strSQL += ",tb1.G0B079 as tb1_G0B079"
        strSQL += ",tb1.G0B080 as tb1_G0B080"
        strSQL += ",tb1.G0B084 as tb1_G0B084"
        strSQL += ",tb1.G0B085 as tb1_G0B085"
        strSQL += ",tb1.G0B091 as tb1_G0B091"
        strSQL += ",tb1.G0B092 as tb1_G0B092"
        strSQL += ",tb1.G0B093 as tb1_G0B093"
        strSQL += ",tb1.G0B094 as tb1_G0B094"
        strSQL += ",tb1.G0B095 as tb1_G0B095"
        strSQL += ",tb1.G0B174 as tb1_G0B174"
        strSQL += ",tb1.G0B175 as tb1_G0B175"
        strSQL += ",tb1.G0B186 as tb1_G0B186"
        strSQL += ",tb1.G0B190 as tb1_G0B190"
        strSQL += ",tb1.G0B201 as tb1_G0B201"
        strSQL += ",tb1.G0B185 as tb1_G0B185"
        strSQL += ",tb1.G0B030 as tb1_G0B030"
        strSQL += ",tb1.G0B207 as tb1_G0B207"
        strSQL += ",tb1.G0B090 as tb1_G0B090"
        strSQL += ",tb1.G0B024 as tb1_G0B024"
        strSQL += ",tb1.G0B025 as tb1_G0B025"
        strSQL += ",tb1.G0B028 as tb1_G0B028"
        strSQL += ",tb1.G0B205 as tb1_G0B205"
        strSQL += ",tb1.G0B215 as tb1_G0B215"
        strSQL += ",tb1.G0B179 as tb1_G0B179"
        strSQL += ",tb1.G0B217 as tb1_G0B217"
        strSQL += ",tb1.G0B191 as tb1_G0B191"
        strSQL += ",tb1.G0B192 as tb1_G0B192"
        strSQL += ",tb1.G0B195 as tb1_G0B195"
        strSQL += ",tb1.G0B200 as tb1_G0B200"
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"
        '//tabel2
        strSQL += ",tb2.G0B231 as tb2_G0B231"
        ' This list adds GETUB02 columns from the 479 to 507 range, which the other two queries do
        ' not select.
        strSQL += ",tb2.G0B260 as tb2_G0B260"
        strSQL += ",tb2.G0B220 as tb2_G0B220"
        strSQL += ",tb2.G0B226 as tb2_G0B226"
        strSQL += ",tb2.G0B229 as tb2_G0B229"
        strSQL += ",tb2.G0B235 as tb2_G0B235"
        strSQL += ",tb2.G0B244 as tb2_G0B244"
        strSQL += ",tb2.G0B246 as tb2_G0B246"
        strSQL += ",tb2.G0B256 as tb2_G0B256"
        strSQL += ",tb2.G0B257 as tb2_G0B257"
        strSQL += ",tb2.G0B259 as tb2_G0B259"
        strSQL += ",tb2.G0B299 as tb2_G0B299"
        strSQL += ",tb2.G0B255 as tb2_G0B255"
        strSQL += ",tb2.G0B316 as tb2_G0B316"
        strSQL += ",tb2.G0B254 as tb2_G0B254"
        strSQL += ",tb2.G0B479 as tb2_G0B479"
        strSQL += ",tb2.G0B480 as tb2_G0B480"
        strSQL += ",tb2.G0B481 as tb2_G0B481"
        strSQL += ",tb2.G0B487 as tb2_G0B487"
        strSQL += ",tb2.G0B491 as tb2_G0B491"
        strSQL += ",tb2.G0B492 as tb2_G0B492"
        strSQL += ",tb2.G0B328 as tb2_G0B328"
        strSQL += ",tb2.G0B331 as tb2_G0B331"
        strSQL += ",tb2.G0B222 as tb2_G0B222"
        strSQL += ",tb2.G0B224 as tb2_G0B224"
        strSQL += ",tb2.G0B228 as tb2_G0B228"
        strSQL += ",tb2.G0B236 as tb2_G0B236"
        strSQL += ",tb2.G0B237 as tb2_G0B237"
        strSQL += ",tb2.G0B329 as tb2_G0B329"
        strSQL += ",tb2.G0B241 as tb2_G0B241"
        strSQL += ",tb2.G0B243 as tb2_G0B243"
        strSQL += ",tb2.G0B248 as tb2_G0B248"
        strSQL += ",tb2.G0B249 as tb2_G0B249"
        strSQL += ",tb2.G0B250 as tb2_G0B250"
        strSQL += ",tb2.G0B251 as tb2_G0B251"
        strSQL += ",tb2.G0B252 as tb2_G0B252"
        strSQL += ",tb2.G0B253 as tb2_G0B253"
        strSQL += ",tb2.G0B258 as tb2_G0B258"
        strSQL += ",tb2.G0B332 as tb2_G0B332"
        strSQL += ",tb2.G0B330 as tb2_G0B330"
        strSQL += ",tb2.G0B334 as tb2_G0B334"
        strSQL += ",tb2.G0B333 as tb2_G0B333"
        strSQL += ",tb2.G0B223 as tb2_G0B223"
        strSQL += ",tb2.G0B494 as tb2_G0B494"
        strSQL += ",tb2.G0B495 as tb2_G0B495"
        strSQL += ",tb2.G0B496 as tb2_G0B496"
        strSQL += ",tb2.G0B497 as tb2_G0B497"
        strSQL += ",tb2.G0B498 as tb2_G0B498"
        strSQL += ",tb2.G0B499 as tb2_G0B499"
        strSQL += ",tb2.G0B500 as tb2_G0B500"
        strSQL += ",tb2.G0B506 as tb2_G0B506"
        strSQL += ",tb2.G0B501 as tb2_G0B501"
        strSQL += ",tb2.G0B502 as tb2_G0B502"
        strSQL += ",tb2.G0B507 as tb2_G0B507"
        strSQL += ",tb2.G0B503 as tb2_G0B503"
        strSQL += ",tb2.G0B504 as tb2_G0B504"
        strSQL += ",tb2.G0B505 as tb2_G0B505"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        ' gm3 is the era row for the stuki date computed just below. It is null when no GENGO
        ' range covers that date.
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        ' In Visual Basic, And binds tighter than Or, so the test reads (1..299) Or 0 Or 999.
        ' Insurer 150, 0 or 999 give three months before gﾈﾝｹﾞﾂ, and 888 or 300 give two months
        ' before. IIf evaluates both DateAdd calls and then converts the chosen Object back to
        ' Date.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is sent back as a constant text column in every row, using the default
        ' Date-to-String conversion. This is not the yyyyMMdd form used for the gm3 join.
        strSQL += ",'" & stuki & "' as stuki"
        strSQL += " from GETUB0 as tb1"
        strSQL += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' The gm3 join uses the same yyyyMMdd range test as gm1 and gm2, applied to the shifted
        ' stuki date.
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' This filter is the same as in GBS印82, so the same rules apply: HCD must be 888, gikbn1 =
        ' 0 also needs gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to be 888, and gikbn1 = 1 needs SEL to be 1.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                     "  and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
                     "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                     "  and   (tb1.HCD = 888) " & _
                     "  and   (( " & gikbn1.ToString & " = 0 " & _
                     "  and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") " & _
                     " or " & _
                     " ( " & gikbn1.ToString & "= 1 " & _
                "  and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"

        ' This sorts only by hcd. TCD is fixed by the filter, so the row order matches the tcd,
        ' hcd order of the other two queries.
        strSQL += " ORDER BY tb1.hcd "
        strSQL += ";"

        Try

            ' The report name given to PrintExec has to match the name used in the error prefix
            ' below, so failures can be traced to this report.
            If PrintExec("GBS印92", strSQL) = True Then
                GBS印92_Print = True
            End If

        Catch ex As Exception
            ' The exception is wrapped the same way as in GBS印82_Print, with the report name
            ' directly before the message.
            Throw New Exception("GBS印92" & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    '''　GBS印822クエリー
    ''' </summary>
    ''' <returns></returns>
    Public Function GBS印822_Print() As Boolean

        ' Follows the same pattern as GBS印82_Print with the same joins, filter and sort. Only the
        ' selected GETUB0 and GETUB02 columns differ.
        GBS印822_Print = False

        Dim strSQL As String = ""

        strSQL = "select "

        strSQL += " tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.TCD as tb1_TCD"
        ' This block selects the G0B096 to G0B143 range plus a few more GETUB0 columns. Apart from
        ' the keys and message fields, none of them overlap with the GBS印82 list.
        strSQL += ",tb1.G0B096 as tb1_G0B096"
        strSQL += ",tb1.G0B097 as tb1_G0B097"
        strSQL += ",tb1.G0B098 as tb1_G0B098"
        strSQL += ",tb1.G0B099 as tb1_G0B099"
        strSQL += ",tb1.G0B100 as tb1_G0B100"
        strSQL += ",tb1.G0B101 as tb1_G0B101"
        strSQL += ",tb1.G0B102 as tb1_G0B102"
        strSQL += ",tb1.G0B103 as tb1_G0B103"
        strSQL += ",tb1.G0B104 as tb1_G0B104"
        strSQL += ",tb1.G0B105 as tb1_G0B105"
        strSQL += ",tb1.G0B106 as tb1_G0B106"
        strSQL += ",tb1.G0B107 as tb1_G0B107"
        strSQL += ",tb1.G0B108 as tb1_G0B108"
        strSQL += ",tb1.G0B109 as tb1_G0B109"
        strSQL += ",tb1.G0B110 as tb1_G0B110"
        strSQL += ",tb1.G0B111 as tb1_G0B111"
        strSQL += ",tb1.G0B112 as tb1_G0B112"
        strSQL += ",tb1.G0B113 as tb1_G0B113"
        strSQL += ",tb1.G0B114 as tb1_G0B114"
        strSQL += ",tb1.G0B115 as tb1_G0B115"
        strSQL += ",tb1.G0B116 as tb1_G0B116"
        strSQL += ",tb1.G0B117 as tb1_G0B117"
        strSQL += ",tb1.G0B118 as tb1_G0B118"
        strSQL += ",tb1.G0B119 as tb1_G0B119"
        strSQL += ",tb1.G0B120 as tb1_G0B120"
        strSQL += ",tb1.G0B121 as tb1_G0B121"
        strSQL += ",tb1.G0B122 as tb1_G0B122"
        strSQL += ",tb1.G0B123 as tb1_G0B123"
        strSQL += ",tb1.G0B124 as tb1_G0B124"
        strSQL += ",tb1.G0B125 as tb1_G0B125"
        strSQL += ",tb1.G0B126 as tb1_G0B126"
        strSQL += ",tb1.G0B127 as tb1_G0B127"
        strSQL += ",tb1.G0B128 as tb1_G0B128"
        strSQL += ",tb1.G0B129 as tb1_G0B129"
        strSQL += ",tb1.G0B130 as tb1_G0B130"
        strSQL += ",tb1.G0B131 as tb1_G0B131"
        strSQL += ",tb1.G0B132 as tb1_G0B132"
        strSQL += ",tb1.G0B133 as tb1_G0B133"
        strSQL += ",tb1.G0B134 as tb1_G0B134"
        strSQL += ",tb1.G0B135 as tb1_G0B135"
        strSQL += ",tb1.G0B136 as tb1_G0B136"
        strSQL += ",tb1.G0B137 as tb1_G0B137"
        strSQL += ",tb1.G0B138 as tb1_G0B138"
        strSQL += ",tb1.G0B159 as tb1_G0B159"
        strSQL += ",tb1.G0B160 as tb1_G0B160"
        strSQL += ",tb1.G0B161 as tb1_G0B161"
        strSQL += ",tb1.G0B162 as tb1_G0B162"
        strSQL += ",tb1.G0B163 as tb1_G0B163"
        strSQL += ",tb1.G0B139 as tb1_G0B139"
        strSQL += ",tb1.G0B140 as tb1_G0B140"
        strSQL += ",tb1.G0B141 as tb1_G0B141"
        strSQL += ",tb1.G0B142 as tb1_G0B142"
        strSQL += ",tb1.G0B143 as tb1_G0B143"
        strSQL += ",tb1.G0B180 as tb1_G0B180"
        strSQL += ",tb1.G0B181 as tb1_G0B181"
        strSQL += ",tb1.G0B182 as tb1_G0B182"
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"
        ' Only eleven GETUB02 columns, G0B278 to G0B288, are taken here. The inner join still
        ' drops any GETUB0 row that has no GETUB02 match.
        strSQL += ",tb2.G0B278 as tb2_G0B278"
        strSQL += ",tb2.G0B279 as tb2_G0B279"
        strSQL += ",tb2.G0B280 as tb2_G0B280"
        strSQL += ",tb2.G0B281 as tb2_G0B281"
        strSQL += ",tb2.G0B282 as tb2_G0B282"
        strSQL += ",tb2.G0B283 as tb2_G0B283"
        strSQL += ",tb2.G0B284 as tb2_G0B284"
        strSQL += ",tb2.G0B285 as tb2_G0B285"
        strSQL += ",tb2.G0B286 as tb2_G0B286"
        strSQL += ",tb2.G0B287 as tb2_G0B287"
        strSQL += ",tb2.G0B288 as tb2_G0B288"
        ' The name, code, status and era lookups are the same as in GBS印82, so a change to them
        ' usually needs to be made in all three queries.
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        ' The joins repeat those of GBS印82, including the grouped 状況県F subquery fixed to HCD 0 and
        ' DIV 'G'.
        strSQL += " from GETUB0 as tb1"
        strSQL += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' This filter is the same as the other two, so with gikbn1 = 0 rows come back only when
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 888.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and  (tb1.HCD = 888) " & _
                    " and  (( " & gikbn1.ToString & " = 0 " & _
                    " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or " & _
                    " ( " & gikbn1.ToString & "= 1 " & _
              " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' The sort is the same as GBS印82. Since TCD is fixed by the filter, this is effectively
        ' HCD order.
        strSQL += " order by tb1.tcd, tb1.hcd"
        strSQL += ";"

        Try

            ' The function returns True only if PrintExec returns True for this name and query.
            If PrintExec("GBS印822", strSQL) = True Then
                GBS印822_Print = True
            End If

        Catch ex As Exception
            ' The exception is wrapped with the report name directly before the original message,
            ' and the original is kept as the inner exception.
            Throw New Exception("GBS印822" & ex.Message, ex)

        End Try

    End Function


End Class
