' Builds one SQL SELECT per report as a string, passes it with a report key to PrintExec, and
' returns True only when PrintExec does. GAS印5 and GAS印6 read GETUA0 rows whose HCD is 000 or
' above 887, and differ only in which G0A columns they fetch. GB0印71 reads GETUB0 joined to
' GETUB02 for HCD 001 to 887, the range the other two leave out. All three take year, month, TCD,
' HCD and selection mode from the shared fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gikbn1, so these must be set before any of the functions is called. Each query also joins the
' master-name, status and GENGO tables, so one result row carries every value a page needs.
Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''20200827一括 一括印刷用に共有変数にする

#Region "GAS印字*GAS印刷している場合帳票が実印刷と異なる場合はコメント追加(加入者数 1A=89All人)*（作成日 2021/02/12)*20210218変更"
    ''' <summary>
    ''' GAS印５  （加入者の状況 →1A)
    ''' </summary>
    Public Function GAS印5_Print() As Boolean
        ' The result starts as False and becomes True only after PrintExec reports success; an
        ' exception leaves by rethrow instead of returning False.
        GAS印5_Print = False
        'SQL文作成・・・・・・・
        Dim strSELECT As String = ""
        ' Each column alias carries its table alias as a prefix (tb1_, hm1_, tm1_, jm1_, gm1_,
        ' gm2_), so same-named columns such as hm1.TNM and tm1.TNM come back as separate result
        ' columns.
        strSELECT = "select "
        strSELECT += " tb1.NENDO as tb1_NENDO"
        strSELECT += ",tb1.TUKI as tb1_TUKI"
        strSELECT += ",tb1.TCD as tb1_TCD"
        strSELECT += ",tb1.HCD as tb1_HCD"
        strSELECT += ",tb1.G0A037 as tb1_G0A037"
        strSELECT += ",tb1.G0A038 as tb1_G0A038"
        strSELECT += ",tb1.G0A039 as tb1_G0A039"
        strSELECT += ",tb1.G0A040 as tb1_G0A040"
        strSELECT += ",tb1.G0A041 as tb1_G0A041"
        strSELECT += ",tb1.G0A042 as tb1_G0A042"
        strSELECT += ",tb1.G0A044 as tb1_G0A044"
        strSELECT += ",tb1.G0A045 as tb1_G0A045"
        strSELECT += ",tb1.G0A046 as tb1_G0A046"
        strSELECT += ",tb1.G0A047 as tb1_G0A047"
        strSELECT += ",tb1.G0A048 as tb1_G0A048"
        strSELECT += ",tb1.G0A043 as tb1_G0A043"
        strSELECT += ",tb1.G0A056 as tb1_G0A056"
        strSELECT += ",tb1.G0A057 as tb1_G0A057"
        strSELECT += ",tb1.G0A058 as tb1_G0A058"
        strSELECT += ",tb1.G0A113 as tb1_G0A113"
        strSELECT += ",tb1.G0A008 as tb1_G0A008"
        strSELECT += ",tb1.G0A016 as tb1_G0A016"
        strSELECT += ",tb1.G0A120 as tb1_G0A120"
        strSELECT += ",tb1.G0A121 as tb1_G0A121"
        strSELECT += ",tb1.G0A122 as tb1_G0A122"
        strSELECT += ",tb1.G0A020 as tb1_G0A020"
        strSELECT += ",tb1.G0A123 as tb1_G0A123"
        strSELECT += ",tb1.G0A036 as tb1_G0A036"
        strSELECT += ",tb1.G0A126 as tb1_G0A126"
        strSELECT += ",tb1.G0A127 as tb1_G0A127"
        strSELECT += ",tb1.G0A128 as tb1_G0A128"
        strSELECT += ",tb1.G0A150 as tb1_G0A150"
        strSELECT += ",tb1.G0A151 as tb1_G0A151"
        strSELECT += ",tb1.G0A152 as tb1_G0A152"
        strSELECT += ",tb1.G0A170 as tb1_G0A170"
        strSELECT += ",tb1.G0A171 as tb1_G0A171"
        strSELECT += ",tb1.G0A153 as tb1_G0A153"
        strSELECT += ",tb1.G0A172 As tb1_G0A172"
        strSELECT += ",tb1.G0A174 As tb1_G0A174"
        strSELECT += ",tb1.G0A176 As tb1_G0A176"
        strSELECT += ",tb1.G0A178 As tb1_G0A178"
        strSELECT += ",tb1.G0A179 As tb1_G0A179"
        strSELECT += ",tb1.G0A180 As tb1_G0A180"
        strSELECT += ",tb1.G0A181 As tb1_G0A181"
        strSELECT += ",tb1.G0A182 As tb1_G0A182"
        strSELECT += ",tb1.G0A183 As tb1_G0A183"
        strSELECT += ",tb1.MSG201 as tb1_MSG201"
        strSELECT += ",tb1.MSG202 as tb1_MSG202"
        strSELECT += ",tb1.MSG203 as tb1_MSG203"
        strSELECT += ", hm1.TNM as hm1_TNM"
        strSELECT += ", hm1.HNM as hm1_HNM"
        strSELECT += ", tm1.TNM as tm1_TNM"
        ' Gives a three-digit HCD for printing: oldhcd is used when positive, hcd otherwise.
        ' 'FM000' zero-pads without a leading space, so oldhcd 0 with hcd 7 gives "007" and oldhcd
        ' 12 gives "012". With no matching 保険者マスタ row both values are null, and the result is
        ' null.
        strSELECT += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSELECT += ", jm1.印刷F as jm1_印刷F"
        strSELECT += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSELECT += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSELECT += ", gm1.GENGO as gm1_GENGO"
        strSELECT += ", gm1.SDATE as gm1_SDATE"
        strSELECT += ", gm2.GENGO as gm2_GENGO"
        strSELECT += ", gm2.SDATE as gm2_SDATE"
        strSELECT += " from GETUA0 as tb1"
        strSELECT += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSELECT += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes the subquery return distinct rows, so identical
        ' status rows don't repeat a tb1 row; rows that differ in 印刷F or check time still would.
        ' The join is fixed to HCD 000 and DIV 'G', so every tb1 row, including those above 887,
        ' shows the status of the 000 row for the same month and TCD.
        strSELECT += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' gm1 is the GENGO row whose SDATE–EDATE range holds gﾈﾝﾄﾞ as yyyyMMdd, and gm2 does the
        ' same for gﾈﾝｹﾞﾂ on the next line. Because these are left joins, a date no row covers
        ' leaves the GENGO columns null, and overlapping ranges would multiply the result rows.
        strSELECT += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSELECT += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gikbn1 is written into the SQL as a literal, so the database picks the branch. With
        ' gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 the text reads "(( 0 = 0 and tb1.HCD = 0) or ( 0= 1 and
        ' …))", and only the HCD 000 row passes. With gikbn1 = 1, each row whose 保険者マスタ SEL is 1
        ' passes; a row with no master entry gets a null SEL and is dropped. Any other gikbn1
        ' makes both branches false. Unlike the GENGO joins, TUKI is compared with gﾈﾝｹﾞﾂ
        ' concatenated without a format string.
        strSELECT += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                                & " and  (tb1.HCD = 000 or tb1.HCD>887) " _
                                & " and  (( " & gikbn1.ToString() & " = 0 " _
                                & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                                & "  or  ( " & gikbn1.ToString() & "= 1 " _
                                & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        ' TCD is already fixed by the filter, so rows come back in ascending HCD order, with 000
        ' first.
        strSELECT += " order by tb1.tcd, tb1.hcd"
        strSELECT += ";"

        Try

            ' "GAS印5" is both the key given to PrintExec and the prefix of the error text below,
            ' so renaming the report means changing both.
            If PrintExec("GAS印5", strSELECT) Then
                GAS印5_Print = True
            End If

        Catch ex As Exception
            ' The new exception keeps the original as InnerException; its message is the report
            ' key followed directly by the original message, with no separator.
            Throw New Exception("GAS印5" + ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' GAS印6  （加入者の状況 →1A)
    ''' </summary>
    Public Function GAS印6_Print() As Boolean
        ' Same flow as GAS印5_Print: the result stays False until PrintExec succeeds, and
        ' exceptions are rethrown with this report's key.
        GAS印6_Print = False
        'SQL文作成・・・・・・・
        Dim strSELECT As String = ""
        strSELECT = "select "
        ' This SELECT list adds G0A184 and omits G0A020, G0A123, G0A036, G0A126–G0A128, G0A152 and
        ' G0A170 compared with GAS印5. FROM, joins, WHERE and ORDER BY match, so the two reports
        ' select the same rows and differ only in fields.
        strSELECT += " tb1.NENDO as tb1_NENDO"
        strSELECT += ",tb1.TUKI as tb1_TUKI"
        strSELECT += ",tb1.TCD as tb1_TCD"
        strSELECT += ",tb1.HCD as tb1_HCD"
        strSELECT += ",tb1.G0A056 as tb1_G0A056"
        strSELECT += ",tb1.G0A057 as tb1_G0A057"
        strSELECT += ",tb1.G0A058 as tb1_G0A058"
        strSELECT += ",tb1.G0A008 as tb1_G0A008"
        strSELECT += ",tb1.G0A016 as tb1_G0A016"
        strSELECT += ",tb1.G0A120 as tb1_G0A120"
        strSELECT += ",tb1.G0A121 as tb1_G0A121"
        strSELECT += ",tb1.G0A122 as tb1_G0A122"
        strSELECT += ",tb1.G0A150 as tb1_G0A150"
        strSELECT += ",tb1.G0A151 as tb1_G0A151"
        strSELECT += ",tb1.G0A037 as tb1_G0A037"
        strSELECT += ",tb1.G0A038 as tb1_G0A038"
        strSELECT += ",tb1.G0A039 as tb1_G0A039"
        strSELECT += ",tb1.G0A040 as tb1_G0A040"
        strSELECT += ",tb1.G0A041 as tb1_G0A041"
        strSELECT += ",tb1.G0A042 as tb1_G0A042"
        strSELECT += ",tb1.G0A044 as tb1_G0A044"
        strSELECT += ",tb1.G0A045 as tb1_G0A045"
        strSELECT += ",tb1.G0A046 as tb1_G0A046"
        strSELECT += ",tb1.G0A047 as tb1_G0A047"
        strSELECT += ",tb1.G0A048 as tb1_G0A048"
        strSELECT += ",tb1.G0A043 as tb1_G0A043"
        strSELECT += ",tb1.G0A113 as tb1_G0A113"
        strSELECT += ",tb1.G0A171 as tb1_G0A171"
        strSELECT += ",tb1.G0A153 as tb1_G0A153"
        strSELECT += ",tb1.G0A179 as tb1_G0A179"
        strSELECT += ",tb1.G0A180 as tb1_G0A180"
        strSELECT += ",tb1.G0A178 as tb1_G0A178"
        strSELECT += ",tb1.G0A174 as tb1_G0A174"
        strSELECT += ",tb1.G0A172 as tb1_G0A172"
        strSELECT += ",tb1.G0A176 as tb1_G0A176"
        strSELECT += ",tb1.G0A181 as tb1_G0A181"
        strSELECT += ",tb1.G0A182 as tb1_G0A182"
        strSELECT += ",tb1.G0A183 as tb1_G0A183"
        strSELECT += ",tb1.G0A184 as tb1_G0A184"
        strSELECT += ",tb1.MSG201 as tb1_MSG201"
        strSELECT += ",tb1.MSG202 as tb1_MSG202"
        strSELECT += ",tb1.MSG203 as tb1_MSG203"
        strSELECT += ", hm1.TNM as hm1_TNM"
        strSELECT += ", hm1.HNM as hm1_HNM"
        strSELECT += ", tm1.TNM as tm1_TNM"
        ' Same oldhcd-or-hcd rule as in GAS印5: a positive oldhcd wins, and either value is padded
        ' to three digits.
        strSELECT += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSELECT += ", jm1.印刷F as jm1_印刷F"
        strSELECT += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSELECT += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSELECT += ", gm1.GENGO as gm1_GENGO"
        strSELECT += ", gm1.SDATE as gm1_SDATE"
        strSELECT += ", gm2.GENGO as gm2_GENGO"
        strSELECT += ", gm2.SDATE as gm2_SDATE"
        strSELECT += " from GETUA0 as tb1"
        strSELECT += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSELECT += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' As in GAS印5, the status always comes from the HCD 000 row of 状況県F with DIV 'G', not from
        ' the row's own HCD.
        strSELECT += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        strSELECT += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSELECT += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same filter as GAS印5: only HCD 000 or above 887, narrowed by gikbn1. For example, gikbn1
        ' = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 selects nothing, because 5 fails the range test.
        strSELECT += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                                & " and  (tb1.HCD = 000 or tb1.HCD>887) " _
                                & " and  (( " & gikbn1.ToString() & " = 0 " _
                                & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                                & "  or  ( " & gikbn1.ToString() & "= 1 " _
                                & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        strSELECT += " order by tb1.tcd, tb1.hcd"
        strSELECT += ";"

        Try

            ' "GAS印6" serves as both the PrintExec key and the error prefix below.
            If PrintExec("GAS印6", strSELECT) Then
                GAS印6_Print = True
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message starts with the
            ' report key.
            Throw New Exception("GAS印6" + ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' GB0印71  （給付費明細書　→2C)　H190731追加
    ''' </summary>
    Public Function GB0印71_Print() As Boolean
        ' Same result pattern as the other two functions: False unless PrintExec returns True.
        GB0印71_Print = False
        'SQL文作成・・・・・・・
        Dim strSELECT As String = ""
        strSELECT = "select "
        strSELECT += " tb1.TUKI as tb1_TUKI"
        strSELECT += ",tb1.NENDO as tb1_NENDO"
        strSELECT += ",tb1.TCD as tb1_TCD"
        strSELECT += ",tb1.HCD as tb1_HCD"
        strSELECT += ",tb1.G0B021 as tb1_G0B021"
        strSELECT += ",tb1.G0B022 as tb1_G0B022"
        strSELECT += ",tb1.G0B023 as tb1_G0B023"
        strSELECT += ",tb1.G0B024 as tb1_G0B024"
        strSELECT += ",tb1.G0B025 as tb1_G0B025"
        strSELECT += ",tb1.G0B026 as tb1_G0B026"
        strSELECT += ",tb1.G0B027 as tb1_G0B027"
        strSELECT += ",tb1.G0B028 as tb1_G0B028"
        strSELECT += ",tb1.G0B029 as tb1_G0B029"
        strSELECT += ",tb1.G0B030 as tb1_G0B030"
        strSELECT += ",tb1.G0B031 as tb1_G0B031"
        strSELECT += ",tb1.G0B205 as tb1_G0B205"
        strSELECT += ",tb1.G0B033 as tb1_G0B033"
        strSELECT += ",tb1.G0B215 as tb1_G0B215"
        strSELECT += ",tb1.G0B206 as tb1_G0B206"
        strSELECT += ",tb1.GYB3_2 as tb1_GYB3_2"
        strSELECT += ",tb1.GYB4_2 as tb1_GYB4_2"
        strSELECT += ",tb1.GYB5_2 as tb1_GYB5_2"
        strSELECT += ",tb1.GYB6_2 as tb1_GYB6_2"
        strSELECT += ",tb1.G0B035 as tb1_G0B035"
        strSELECT += ",tb1.G0B036 as tb1_G0B036"
        strSELECT += ",tb1.G0B037 as tb1_G0B037"
        strSELECT += ",tb1.G0B038 as tb1_G0B038"
        strSELECT += ",tb1.G0B039 as tb1_G0B039"
        strSELECT += ",tb1.G0B040 as tb1_G0B040"
        strSELECT += ",tb1.G0B041 as tb1_G0B041"
        strSELECT += ",tb1.G0B042 as tb1_G0B042"
        strSELECT += ",tb1.G0B043 as tb1_G0B043"
        strSELECT += ",tb1.G0B044 as tb1_G0B044"
        strSELECT += ",tb1.G0B071 as tb1_G0B071"
        strSELECT += ",tb1.G0B072 as tb1_G0B072"
        strSELECT += ",tb1.G0B073 as tb1_G0B073"
        strSELECT += ",tb1.G0B074 as tb1_G0B074"
        strSELECT += ",tb1.G0B075 as tb1_G0B075"
        strSELECT += ",tb1.G0B152 as tb1_G0B152"
        strSELECT += ",tb1.G0B154 as tb1_G0B154"
        strSELECT += ",tb1.G0B077 as tb1_G0B077"
        strSELECT += ",tb1.G0B078 as tb1_G0B078"
        strSELECT += ",tb1.G0B079 as tb1_G0B079"
        strSELECT += ",tb1.G0B080 as tb1_G0B080"
        strSELECT += ",tb1.G0B081 as tb1_G0B081"
        strSELECT += ",tb1.G0B082 as tb1_G0B082"
        strSELECT += ",tb1.G0B156 as tb1_G0B156"
        strSELECT += ",tb1.G0B083 as tb1_G0B083"
        strSELECT += ",tb1.G0B084 as tb1_G0B084"
        strSELECT += ",tb1.G0B085 as tb1_G0B085"
        strSELECT += ",tb1.G0B086 as tb1_G0B086"
        strSELECT += ",tb1.G0B179 as tb1_G0B179"
        strSELECT += ",tb1.G0B087 as tb1_G0B087"
        strSELECT += ",tb1.G0B088 as tb1_G0B088"
        strSELECT += ",tb1.G0B217 as tb1_G0B217"
        strSELECT += ",tb1.G0B090 as tb1_G0B090"
        strSELECT += ",tb1.G0B091 as tb1_G0B091"
        strSELECT += ",tb1.G0B092 as tb1_G0B092"
        strSELECT += ",tb1.G0B093 as tb1_G0B093"
        strSELECT += ",tb1.G0B094 as tb1_G0B094"
        strSELECT += ",tb1.G0B095 as tb1_G0B095"
        strSELECT += ",tb1.G0B174 as tb1_G0B174"
        strSELECT += ",tb1.G0B175 as tb1_G0B175"
        strSELECT += ",tb1.G0B176 as tb1_G0B176"
        strSELECT += ",tb1.G0B177 as tb1_G0B177"
        strSELECT += ",tb1.G0B186 as tb1_G0B186"
        strSELECT += ",tb1.G0B187 as tb1_G0B187"
        strSELECT += ",tb1.G0B188 as tb1_G0B188"
        strSELECT += ",tb1.G0B189 as tb1_G0B189"
        strSELECT += ",tb1.G0B190 as tb1_G0B190"
        strSELECT += ",tb1.G0B191 as tb1_G0B191"
        strSELECT += ",tb1.G0B192 as tb1_G0B192"
        strSELECT += ",tb1.G0B193 as tb1_G0B193"
        strSELECT += ",tb1.G0B194 as tb1_G0B194"
        strSELECT += ",tb1.G0B195 as tb1_G0B195"
        strSELECT += ",tb1.G0B210 as tb1_G0B210"
        strSELECT += ",tb1.G0B211 as tb1_G0B211"
        strSELECT += ",tb1.G0B200 as tb1_G0B200"
        strSELECT += ",tb1.G0B201 as tb1_G0B201"
        strSELECT += ",tb1.G0B185 as tb1_G0B185"
        strSELECT += ",tb1.G0B207 as tb1_G0B207"
        strSELECT += ",tb1.G0B208 as tb1_G0B208"
        strSELECT += ",tb1.G0B209 as tb1_G0B209"
        strSELECT += ",tb1.G0B212 as tb1_G0B212"
        strSELECT += ",tb1.G0B213 as tb1_G0B213"
        strSELECT += ",tb1.G0B214 as tb1_G0B214"
        strSELECT += ",tb1.G0B216 as tb1_G0B216"
        strSELECT += ",tb1.G0B218 as tb1_G0B218"
        strSELECT += ",tb1.G0B219 as tb1_G0B219"
        strSELECT += ",tb1.MSG101 as tb1_MSG101"
        strSELECT += ",tb1.MSG102 as tb1_MSG102"
        strSELECT += ",tb1.MSG103 as tb1_MSG103"
        ' The tb2 columns come from GETUB02, which the inner join below matches on all four keys.
        strSELECT += ",tb2.G0B231 as tb2_G0B231"
        strSELECT += ",tb2.G0B260 as tb2_G0B260"
        strSELECT += ",tb2.G0B220 as tb2_G0B220"
        strSELECT += ",tb2.G0B221 as tb2_G0B221"
        strSELECT += ",tb2.G0B222 as tb2_G0B222"
        strSELECT += ",tb2.G0B223 as tb2_G0B223"
        strSELECT += ",tb2.G0B224 as tb2_G0B224"
        strSELECT += ",tb2.G0B225 as tb2_G0B225"
        strSELECT += ",tb2.G0B226 as tb2_G0B226"
        strSELECT += ",tb2.G0B228 as tb2_G0B228"
        strSELECT += ",tb2.G0B229 as tb2_G0B229"
        strSELECT += ",tb2.G0B232 as tb2_G0B232"
        strSELECT += ",tb2.G0B233 as tb2_G0B233"
        strSELECT += ",tb2.G0B234 as tb2_G0B234"
        strSELECT += ",tb2.G0B235 as tb2_G0B235"
        strSELECT += ",tb2.G0B236 as tb2_G0B236"
        strSELECT += ",tb2.G0B237 as tb2_G0B237"
        strSELECT += ",tb2.G0B238 as tb2_G0B238"
        strSELECT += ",tb2.G0B239 as tb2_G0B239"
        strSELECT += ",tb2.G0B240 as tb2_G0B240"
        strSELECT += ",tb2.G0B241 as tb2_G0B241"
        strSELECT += ",tb2.G0B242 as tb2_G0B242"
        strSELECT += ",tb2.G0B243 as tb2_G0B243"
        strSELECT += ",tb2.G0B244 as tb2_G0B244"
        strSELECT += ",tb2.G0B246 as tb2_G0B246"
        strSELECT += ",tb2.G0B247 as tb2_G0B247"
        strSELECT += ",tb2.G0B248 as tb2_G0B248"
        strSELECT += ",tb2.G0B249 as tb2_G0B249"
        strSELECT += ",tb2.G0B250 as tb2_G0B250"
        strSELECT += ",tb2.G0B251 as tb2_G0B251"
        strSELECT += ",tb2.G0B252 as tb2_G0B252"
        strSELECT += ",tb2.G0B253 as tb2_G0B253"
        strSELECT += ",tb2.G0B254 as tb2_G0B254"
        strSELECT += ",tb2.G0B255 as tb2_G0B255"
        strSELECT += ",tb2.G0B256 as tb2_G0B256"
        strSELECT += ",tb2.G0B257 as tb2_G0B257"
        strSELECT += ",tb2.G0B258 as tb2_G0B258"
        strSELECT += ",tb2.G0B259 as tb2_G0B259"
        strSELECT += ", hm1.TNM as hm1_TNM"
        strSELECT += ", hm1.HNM as hm1_HNM"
        strSELECT += ", tm1.TNM as tm1_TNM"
        ' Same HCD display rule as in the GAS queries: a positive oldhcd wins, and the value is
        ' padded to three digits.
        strSELECT += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSELECT += ", jm1.印刷F as jm1_印刷F"
        strSELECT += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSELECT += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSELECT += ", sm1.NAME as sm1_NAME"
        strSELECT += ", gm1.GENGO as gm1_GENGO"
        strSELECT += ", gm1.SDATE as gm1_SDATE"
        strSELECT += ", gm2.GENGO as gm2_GENGO"
        strSELECT += ", gm2.SDATE as gm2_SDATE"
        strSELECT += " from GETUB0 as tb1"
        ' Inner join: a GETUB0 row with no GETUB02 row of the same TCD, HCD, NENDO and TUKI drops
        ' out of the report, whereas the left joins only leave columns null.
        strSELECT += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSELECT += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSELECT += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status here comes from 状況F matched on the row's own HCD, not fixed at 000 as in the
        ' GAS queries. It still uses DIV 'G' and the same distinct grouping.
        strSELECT += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' sm1 takes the 作成者マスタ row with SCD 1 and DIV 'B' for the same TCD and HCD; more than one
        ' such row would repeat the tb1 row.
        strSELECT += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        strSELECT += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSELECT += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' This query also filters NENDO by gﾈﾝﾄﾞ, which the GAS queries don't, and keeps HCD 001
        ' to 887. For example, gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 selects HCD 12 only, while
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 selects nothing.
        strSELECT += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                           & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                           & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                           & " and  tb1.HCD between 001 and 887 " _
                           & " and  (( " & gikbn1.ToString() & " = 0 " _
                           & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                           & "  or  ( " & gikbn1.ToString() & "= 1 " _
                           & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' With TCD fixed, rows come back in ascending HCD order, one per matching GETUB0 and
        ' GETUB02 pair.
        strSELECT += " order by tb1.tcd, tb1.hcd"
        strSELECT += ";"

        Try

            ' "GB0印71" serves as both the PrintExec key and the error prefix below.
            If PrintExec("GB0印71", strSELECT) Then
                GB0印71_Print = True
            End If

        Catch ex As Exception
            ' The wrapped exception keeps the original as InnerException, so callers can tell
            ' which report failed and why.
            Throw New Exception("GB0印71" + ex.Message, ex)
        End Try

    End Function
#End Region

End Class
