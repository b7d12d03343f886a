' Prints the report forms GBS印81, GBS印812 and GBS印912. Each method builds a SELECT and passes the
' form ID and the SQL text to PrintExec. Every query reads the selection from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which these methods never set, so they must hold the
' wanted values before a call. All three join GETUB0 to GETUB02 for one NENDO, TUKI and TCD, then
' look up 保険者マスタ, 都道府県ﾏｽﾀ, 状況県F and GENGO. GBS印812 and GBS印912 send identical SQL, while GBS印81
' selects a different set of columns. Each method returns PrintExec's result and rethrows any
' exception with the form ID prefixed.
Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ' ************************************************
    '　機能：帳票印刷実行（GBS印81）
    '　引数：なし 
    '　戻値：True:正常終了、False:異常終了
    ' ************************************************
    Public Function GBS印81_Print() As Boolean

        ' Starts as False, so a False from PrintExec is returned unchanged. Only a True from
        ' PrintExec sets True, and an exception leaves through the Catch instead of returning.
        GBS印81_Print = False

        Dim strSQL As String = ""

        ' Every column is aliased with its source table's prefix, as tb1.G0B021 becomes
        ' tb1_G0B021. This keeps same-named columns from different tables apart, such as TNM from
        ' hm1 and tm1.
        strSQL = "select "
        strSQL &= " tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.G0B021 as tb1_G0B021"
        strSQL &= ",tb1.G0B022 as tb1_G0B022"
        strSQL &= ",tb1.G0B023 as tb1_G0B023"
        strSQL &= ",tb1.G0B033 as tb1_G0B033"
        strSQL &= ",tb1.GYB4_2 as tb1_GYB4_2"
        strSQL &= ",tb1.GYB5_2 as tb1_GYB5_2"
        strSQL &= ",tb1.GYB6_2 as tb1_GYB6_2"
        strSQL &= ",tb1.G0B035 as tb1_G0B035"
        strSQL &= ",tb1.G0B036 as tb1_G0B036"
        strSQL &= ",tb1.G0B037 as tb1_G0B037"
        strSQL &= ",tb1.G0B038 as tb1_G0B038"
        strSQL &= ",tb1.G0B039 as tb1_G0B039"
        strSQL &= ",tb1.G0B040 as tb1_G0B040"
        strSQL &= ",tb1.G0B041 as tb1_G0B041"
        strSQL &= ",tb1.G0B042 as tb1_G0B042"
        strSQL &= ",tb1.G0B043 as tb1_G0B043"
        strSQL &= ",tb1.G0B044 as tb1_G0B044"
        strSQL &= ",tb1.G0B071 as tb1_G0B071"
        strSQL &= ",tb1.G0B072 as tb1_G0B072"
        strSQL &= ",tb1.G0B073 as tb1_G0B073"
        strSQL &= ",tb1.G0B074 as tb1_G0B074"
        strSQL &= ",tb1.G0B075 as tb1_G0B075"
        strSQL &= ",tb1.G0B152 as tb1_G0B152"
        strSQL &= ",tb1.G0B154 as tb1_G0B154"
        strSQL &= ",tb1.G0B077 as tb1_G0B077"
        strSQL &= ",tb1.G0B078 as tb1_G0B078"
        strSQL &= ",tb1.G0B079 as tb1_G0B079"
        strSQL &= ",tb1.G0B080 as tb1_G0B080"
        strSQL &= ",tb1.G0B081 as tb1_G0B081"
        strSQL &= ",tb1.G0B082 as tb1_G0B082"
        strSQL &= ",tb1.G0B156 as tb1_G0B156"
        strSQL &= ",tb1.G0B083 as tb1_G0B083"
        strSQL &= ",tb1.G0B084 as tb1_G0B084"
        strSQL &= ",tb1.G0B085 as tb1_G0B085"
        strSQL &= ",tb1.G0B091 as tb1_G0B091"
        strSQL &= ",tb1.G0B092 as tb1_G0B092"
        strSQL &= ",tb1.G0B093 as tb1_G0B093"
        strSQL &= ",tb1.G0B094 as tb1_G0B094"
        strSQL &= ",tb1.G0B095 as tb1_G0B095"
        strSQL &= ",tb1.G0B174 as tb1_G0B174"
        strSQL &= ",tb1.G0B175 as tb1_G0B175"
        strSQL &= ",tb1.G0B176 as tb1_G0B176"
        strSQL &= ",tb1.G0B177 as tb1_G0B177"
        strSQL &= ",tb1.G0B186 as tb1_G0B186"
        strSQL &= ",tb1.G0B187 as tb1_G0B187"
        strSQL &= ",tb1.G0B188 as tb1_G0B188"
        strSQL &= ",tb1.G0B189 as tb1_G0B189"
        strSQL &= ",tb1.G0B190 as tb1_G0B190"
        strSQL &= ",tb1.G0B210 as tb1_G0B210"
        strSQL &= ",tb1.G0B211 as tb1_G0B211"
        strSQL &= ",tb1.G0B201 as tb1_G0B201"
        strSQL &= ",tb1.G0B185 as tb1_G0B185"
        strSQL &= ",tb1.G0B208 as tb1_G0B208"
        strSQL &= ",tb1.G0B209 as tb1_G0B209"
        strSQL &= ",tb1.G0B030 as tb1_G0B030"
        strSQL &= ",tb1.G0B207 as tb1_G0B207"
        strSQL &= ",tb1.G0B090 as tb1_G0B090"
        strSQL &= ",tb1.MSG101 as tb1_MSG101"
        strSQL &= ",tb1.MSG102 as tb1_MSG102"
        strSQL &= ",tb1.MSG103 as tb1_MSG103"
        ' GBS印81 takes these GETUB02 columns in addition to the GETUB0 set above; the other two
        ' forms take only G0B278 to G0B282 from tb2.
        strSQL &= ",tb2.G0B300 as tb2_G0B300"
        strSQL &= ",tb2.G0B231 as tb2_G0B231"
        strSQL &= ",tb2.G0B260 as tb2_G0B260"
        strSQL &= ",tb2.G0B220 as tb2_G0B220"
        strSQL &= ",tb2.G0B221 as tb2_G0B221"
        strSQL &= ",tb2.G0B226 as tb2_G0B226"
        strSQL &= ",tb2.G0B229 as tb2_G0B229"
        strSQL &= ",tb2.G0B232 as tb2_G0B232"
        strSQL &= ",tb2.G0B233 as tb2_G0B233"
        strSQL &= ",tb2.G0B234 as tb2_G0B234"
        strSQL &= ",tb2.G0B235 as tb2_G0B235"
        strSQL &= ",tb2.G0B244 as tb2_G0B244"
        strSQL &= ",tb2.G0B246 as tb2_G0B246"
        strSQL &= ",tb2.G0B247 as tb2_G0B247"
        strSQL &= ",tb2.G0B256 as tb2_G0B256"
        strSQL &= ",tb2.G0B257 as tb2_G0B257"
        strSQL &= ",tb2.G0B259 as tb2_G0B259"
        strSQL &= ",tb2.G0B325 as tb2_G0B325"
        strSQL &= ",tb2.G0B296 as tb2_G0B296"
        strSQL &= ",tb2.G0B299 as tb2_G0B299"
        strSQL &= ",tb2.G0B293 as tb2_G0B293"
        strSQL &= ",tb2.G0B295 as tb2_G0B295"
        strSQL &= ",tb2.G0B473 as tb2_G0B473"
        strSQL &= ",tb2.G0B298 as tb2_G0B298"
        strSQL &= ",tb2.G0B294 as tb2_G0B294"
        strSQL &= ",tb2.G0B297 as tb2_G0B297"
        strSQL &= ",tb2.G0B301 as tb2_G0B301"
        strSQL &= ",tb2.G0B302 as tb2_G0B302"
        strSQL &= ",tb2.G0B304 as tb2_G0B304"
        strSQL &= ",tb2.G0B303 as tb2_G0B303"
        strSQL &= ",tb2.G0B305 as tb2_G0B305"
        strSQL &= ",tb2.G0B306 as tb2_G0B306"
        strSQL &= ",tb2.G0B307 as tb2_G0B307"
        strSQL &= ",tb2.G0B308 as tb2_G0B308"
        strSQL &= ",tb2.G0B309 as tb2_G0B309"
        strSQL &= ",tb2.G0B310 as tb2_G0B310"
        strSQL &= ",tb2.G0B312 as tb2_G0B312"
        strSQL &= ",tb2.G0B311 as tb2_G0B311"
        strSQL &= ",tb2.G0B313 as tb2_G0B313"
        strSQL &= ",tb2.G0B314 as tb2_G0B314"
        strSQL &= ",tb2.G0B323 as tb2_G0B323"
        strSQL &= ",tb2.G0B321 as tb2_G0B321"
        strSQL &= ",tb2.G0B322 as tb2_G0B322"
        strSQL &= ",tb2.G0B318 as tb2_G0B318"
        strSQL &= ",tb2.G0B319 as tb2_G0B319"
        strSQL &= ",tb2.G0B320 as tb2_G0B320"
        strSQL &= ",tb2.G0B315 as tb2_G0B315"
        strSQL &= ",tb2.G0B255 as tb2_G0B255"
        strSQL &= ",tb2.G0B316 as tb2_G0B316"
        strSQL &= ",tb2.G0B254 as tb2_G0B254"
        strSQL &= ",tb2.G0B317 as tb2_G0B317"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Yields a three-digit zero-padded code. A positive oldhcd wins, so oldhcd 7 gives '007'.
        ' When oldhcd is 0 or null, hcd is used instead, so hcd 999 gives '999'. With no 保険者マスタ
        ' row both values are null, and the result is null.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Returns the check time as 24-hour text such as 14:05:09 rather than as a raw time value.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1 is the GENGO row matched by the gﾈﾝﾄﾞ date and gm2 the one matched by gﾈﾝｹﾞﾂ, as the
        ' joins below set up.
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= " from GETUB0 as tb1"
        ' This is an inner join, so a GETUB0 row with no GETUB02 row for the same TCD, HCD, NENDO
        ' and TUKI is dropped. Both tables must hold the row for it to appear.
        strSQL &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' The left joins keep each tb1 row even when a lookup finds no match; the looked-up
        ' columns then come back null.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The subquery groups on every column it returns, which collapses only exact duplicate
        ' 状況県F rows. Rows that still differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 each join, so one tb1 row can
        ' produce several output rows. The match is on the HCD 000 row with DIV 'G' for that TUKI
        ' and TCD, not on tb1.HCD.
        strSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Looks up the era by date range, with both bounds inclusive, against the date written as
        ' yyyyMMdd text. The condition does not refer to tb1, so every GENGO row whose range
        ' covers the date joins to each row. If no row covers the date, the gm1 columns are null.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' tb1.HCD is fixed at 999. Because gikbn1 is pasted in as a literal, the database sees a
        ' test such as 0 = 0. With gikbn1 = 0, tb1.HCD must also equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so rows
        ' appear only when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 999; a value of 5 gives none. With gikbn1 = 1, the
        ' 保険者マスタ row for that TCD and HCD must have SEL = 1, and a missing row yields null, which
        ' fails the test. Any other gikbn1 value matches nothing.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
          " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
          " and  (tb1.HCD = 999) " & _
          " and  (( " & gikbn1.ToString & " = 0 " & _
          " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & _
          " or  ( " & gikbn1.ToString & "= 1 " & _
          " and  " & _
          " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & _
          " = 1))"
        ' Both sort keys are pinned by the WHERE clause, so rows multiplied by the joins come back
        ' in no order that this clause defines.
        strSQL &= " order by tb1.tcd, tb1.hcd"
        strSQL &= ";"

        Try
            ' PrintExec receives the form ID and the finished SQL, and its Boolean result becomes
            ' this method's result.
            If PrintExec("GBS印81", strSQL) = True Then
                GBS印81_Print = True
            End If
        Catch ex As Exception
            ' Prepends the form ID with no separator, so a message 'x' becomes 'GBS印81x'. The
            ' original exception is kept as InnerException, so the caller can tell which form
            ' failed and why.
            Throw New Exception("GBS印81" & ex.Message, ex)
        End Try

    End Function

    ' ************************************************
    '　機能：帳票印刷実行（GBS印812）
    '　引数：なし 
    '　戻値：True:正常終了、False:異常終了
    ' ************************************************
    Public Function GBS印812_Print() As Boolean

        ' Uses the same False-first pattern as GBS印81_Print: only a True from PrintExec changes
        ' the result.
        GBS印812_Print = False

        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.TCD as tb1_TCD"
        ' Unlike GBS印81, this form takes the tb1 columns G0B096 through G0B143. G0B159 to G0B163
        ' sit between G0B138 and G0B139, so the output order is not numeric.
        strSQL &= ",tb1.G0B096 as tb1_G0B096"
        strSQL &= ",tb1.G0B097 as tb1_G0B097"
        strSQL &= ",tb1.G0B098 as tb1_G0B098"
        strSQL &= ",tb1.G0B099 as tb1_G0B099"
        strSQL &= ",tb1.G0B100 as tb1_G0B100"
        strSQL &= ",tb1.G0B101 as tb1_G0B101"
        strSQL &= ",tb1.G0B102 as tb1_G0B102"
        strSQL &= ",tb1.G0B103 as tb1_G0B103"
        strSQL &= ",tb1.G0B104 as tb1_G0B104"
        strSQL &= ",tb1.G0B105 as tb1_G0B105"
        strSQL &= ",tb1.G0B106 as tb1_G0B106"
        strSQL &= ",tb1.G0B107 as tb1_G0B107"
        strSQL &= ",tb1.G0B108 as tb1_G0B108"
        strSQL &= ",tb1.G0B109 as tb1_G0B109"
        strSQL &= ",tb1.G0B110 as tb1_G0B110"
        strSQL &= ",tb1.G0B111 as tb1_G0B111"
        strSQL &= ",tb1.G0B112 as tb1_G0B112"
        strSQL &= ",tb1.G0B113 as tb1_G0B113"
        strSQL &= ",tb1.G0B114 as tb1_G0B114"
        strSQL &= ",tb1.G0B115 as tb1_G0B115"
        strSQL &= ",tb1.G0B116 as tb1_G0B116"
        strSQL &= ",tb1.G0B117 as tb1_G0B117"
        strSQL &= ",tb1.G0B118 as tb1_G0B118"
        strSQL &= ",tb1.G0B119 as tb1_G0B119"
        strSQL &= ",tb1.G0B120 as tb1_G0B120"
        strSQL &= ",tb1.G0B121 as tb1_G0B121"
        strSQL &= ",tb1.G0B122 as tb1_G0B122"
        strSQL &= ",tb1.G0B123 as tb1_G0B123"
        strSQL &= ",tb1.G0B124 as tb1_G0B124"
        strSQL &= ",tb1.G0B125 as tb1_G0B125"
        strSQL &= ",tb1.G0B126 as tb1_G0B126"
        strSQL &= ",tb1.G0B127 as tb1_G0B127"
        strSQL &= ",tb1.G0B128 as tb1_G0B128"
        strSQL &= ",tb1.G0B129 as tb1_G0B129"
        strSQL &= ",tb1.G0B130 as tb1_G0B130"
        strSQL &= ",tb1.G0B131 as tb1_G0B131"
        strSQL &= ",tb1.G0B132 as tb1_G0B132"
        strSQL &= ",tb1.G0B133 as tb1_G0B133"
        strSQL &= ",tb1.G0B134 as tb1_G0B134"
        strSQL &= ",tb1.G0B135 as tb1_G0B135"
        strSQL &= ",tb1.G0B136 as tb1_G0B136"
        strSQL &= ",tb1.G0B137 as tb1_G0B137"
        strSQL &= ",tb1.G0B138 as tb1_G0B138"
        strSQL &= ",tb1.G0B159 as tb1_G0B159"
        strSQL &= ",tb1.G0B160 as tb1_G0B160"
        strSQL &= ",tb1.G0B161 as tb1_G0B161"
        strSQL &= ",tb1.G0B162 as tb1_G0B162"
        strSQL &= ",tb1.G0B163 as tb1_G0B163"
        strSQL &= ",tb1.G0B139 as tb1_G0B139"
        strSQL &= ",tb1.G0B140 as tb1_G0B140"
        strSQL &= ",tb1.G0B141 as tb1_G0B141"
        strSQL &= ",tb1.G0B142 as tb1_G0B142"
        strSQL &= ",tb1.G0B143 as tb1_G0B143"
        strSQL &= ",tb1.MSG101 as tb1_MSG101"
        strSQL &= ",tb1.MSG102 as tb1_MSG102"
        strSQL &= ",tb1.MSG103 as tb1_MSG103"
        strSQL &= ",tb2.G0B278 as tb2_G0B278"
        strSQL &= ",tb2.G0B279 as tb2_G0B279"
        strSQL &= ",tb2.G0B280 as tb2_G0B280"
        strSQL &= ",tb2.G0B281 as tb2_G0B281"
        strSQL &= ",tb2.G0B282 as tb2_G0B282"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Here too, a positive oldhcd takes precedence over hcd, and both are padded to three
        ' digits.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        ' The FROM clause, joins and filter match GBS印81_Print exactly, so a change to the
        ' selection rules has to be made in all three methods to keep the forms consistent.
        strSQL &= " from GETUB0 as tb1"
        strSQL &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status row again comes from HCD 000 with DIV 'G', not from the HCD 999 row being
        ' printed.
        strSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' As in GBS印81, gikbn1 = 0 with any gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ other than 999 yields an empty result,
        ' and so does a gikbn1 outside 0 and 1.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
          " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
          " and  (tb1.HCD = 999) " & _
          " and  (( " & gikbn1.ToString & " = 0 " & _
          " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & _
          " or  ( " & gikbn1.ToString & "= 1 " & _
          " and  " & _
          " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & _
          " = 1))"
        strSQL &= " order by tb1.tcd, tb1.hcd"
        strSQL &= ";"

        Try
            ' This form ID is the only thing that differs from GBS印912_Print, whose SQL text is
            ' identical.
            If PrintExec("GBS印812", strSQL) = True Then
                GBS印812_Print = True
            End If
        Catch ex As Exception
            ' The form ID is prepended directly to the inner message, and the original exception
            ' is kept as InnerException.
            Throw New Exception("GBS印812" & ex.Message, ex)
        End Try

    End Function

    ' ************************************************
    '　機能：帳票印刷実行（GBS印912）
    '　引数：なし 
    '　戻値：True:正常終了、False:異常終了
    ' ************************************************
    Public Function GBS印912_Print() As Boolean

        ' The result stays False unless PrintExec reports True.
        GBS印912_Print = False

        Dim strSQL As String = ""

        ' Builds the same SELECT as GBS印812_Print, column for column, so any edit to one of these
        ' two queries has to be mirrored in the other.
        strSQL = "select "
        strSQL &= " tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.G0B096 as tb1_G0B096"
        strSQL &= ",tb1.G0B097 as tb1_G0B097"
        strSQL &= ",tb1.G0B098 as tb1_G0B098"
        strSQL &= ",tb1.G0B099 as tb1_G0B099"
        strSQL &= ",tb1.G0B100 as tb1_G0B100"
        strSQL &= ",tb1.G0B101 as tb1_G0B101"
        strSQL &= ",tb1.G0B102 as tb1_G0B102"
        strSQL &= ",tb1.G0B103 as tb1_G0B103"
        strSQL &= ",tb1.G0B104 as tb1_G0B104"
        strSQL &= ",tb1.G0B105 as tb1_G0B105"
        strSQL &= ",tb1.G0B106 as tb1_G0B106"
        strSQL &= ",tb1.G0B107 as tb1_G0B107"
        strSQL &= ",tb1.G0B108 as tb1_G0B108"
        strSQL &= ",tb1.G0B109 as tb1_G0B109"
        strSQL &= ",tb1.G0B110 as tb1_G0B110"
        strSQL &= ",tb1.G0B111 as tb1_G0B111"
        strSQL &= ",tb1.G0B112 as tb1_G0B112"
        strSQL &= ",tb1.G0B113 as tb1_G0B113"
        strSQL &= ",tb1.G0B114 as tb1_G0B114"
        strSQL &= ",tb1.G0B115 as tb1_G0B115"
        strSQL &= ",tb1.G0B116 as tb1_G0B116"
        strSQL &= ",tb1.G0B117 as tb1_G0B117"
        strSQL &= ",tb1.G0B118 as tb1_G0B118"
        strSQL &= ",tb1.G0B119 as tb1_G0B119"
        strSQL &= ",tb1.G0B120 as tb1_G0B120"
        strSQL &= ",tb1.G0B121 as tb1_G0B121"
        strSQL &= ",tb1.G0B122 as tb1_G0B122"
        strSQL &= ",tb1.G0B123 as tb1_G0B123"
        strSQL &= ",tb1.G0B124 as tb1_G0B124"
        strSQL &= ",tb1.G0B125 as tb1_G0B125"
        strSQL &= ",tb1.G0B126 as tb1_G0B126"
        strSQL &= ",tb1.G0B127 as tb1_G0B127"
        strSQL &= ",tb1.G0B128 as tb1_G0B128"
        strSQL &= ",tb1.G0B129 as tb1_G0B129"
        strSQL &= ",tb1.G0B130 as tb1_G0B130"
        strSQL &= ",tb1.G0B131 as tb1_G0B131"
        strSQL &= ",tb1.G0B132 as tb1_G0B132"
        strSQL &= ",tb1.G0B133 as tb1_G0B133"
        strSQL &= ",tb1.G0B134 as tb1_G0B134"
        strSQL &= ",tb1.G0B135 as tb1_G0B135"
        strSQL &= ",tb1.G0B136 as tb1_G0B136"
        strSQL &= ",tb1.G0B137 as tb1_G0B137"
        strSQL &= ",tb1.G0B138 as tb1_G0B138"
        strSQL &= ",tb1.G0B159 as tb1_G0B159"
        strSQL &= ",tb1.G0B160 as tb1_G0B160"
        strSQL &= ",tb1.G0B161 as tb1_G0B161"
        strSQL &= ",tb1.G0B162 as tb1_G0B162"
        strSQL &= ",tb1.G0B163 as tb1_G0B163"
        strSQL &= ",tb1.G0B139 as tb1_G0B139"
        strSQL &= ",tb1.G0B140 as tb1_G0B140"
        strSQL &= ",tb1.G0B141 as tb1_G0B141"
        strSQL &= ",tb1.G0B142 as tb1_G0B142"
        strSQL &= ",tb1.G0B143 as tb1_G0B143"
        strSQL &= ",tb1.MSG101 as tb1_MSG101"
        strSQL &= ",tb1.MSG102 as tb1_MSG102"
        strSQL &= ",tb1.MSG103 as tb1_MSG103"
        strSQL &= ",tb2.G0B278 as tb2_G0B278"
        strSQL &= ",tb2.G0B279 as tb2_G0B279"
        strSQL &= ",tb2.G0B280 as tb2_G0B280"
        strSQL &= ",tb2.G0B281 as tb2_G0B281"
        strSQL &= ",tb2.G0B282 as tb2_G0B282"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        ' Uses the same tables and joins as the other two methods, so the same row multiplication
        ' from jm1 and the GENGO lookups applies.
        strSQL &= " from GETUB0 as tb1"
        strSQL &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Applies the same filter, with HCD fixed at 999 and gikbn1 choosing between the
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match and the SEL = 1 test.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
          " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
          " and  (tb1.HCD = 999) " & _
          " and  (( " & gikbn1.ToString & " = 0 " & _
          " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & _
          " or  ( " & gikbn1.ToString & "= 1 " & _
          " and  " & _
          " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & _
          " = 1))"
        strSQL &= " order by tb1.tcd, tb1.hcd"
        strSQL &= ";"

        Try
            ' Only the form ID GBS印912 distinguishes this print job from GBS印812.
            If PrintExec("GBS印912", strSQL) = True Then
                GBS印912_Print = True
            End If
        Catch ex As Exception
            ' Adds the GBS印912 prefix to the message and keeps the cause as InnerException.
            Throw New Exception("GBS印912" & ex.Message, ex)
        End Try

    End Function

End Class
