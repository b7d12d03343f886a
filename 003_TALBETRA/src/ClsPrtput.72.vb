' Copies values from JISY08F31 into JISYFINP2 for the NENDO and TCD given by gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07031FS6 reads the joined rows whose DIV lies between 10 and 18, then issues
' one UPDATE per row read. The DIV value picks the column suffix: DIV 10 writes the columns ending
' in 01 and DIV 18 those ending in 09, so each source row fills one slot in each of the nine
' column groups J2010 through J2019. J0010 is written as quoted text, J0011 through J0019 as bare
' numbers, and an empty number becomes NULL. The method returns True once every row is written and
' otherwise throws, releasing the reader in either case.
Imports System.Data.Odbc
Imports TALBETRA.ClsCheck
Imports TALBETRA.ClsUtility
Imports TALBETRA.CmnDatabase
Imports TALBETRA.ClsDBUtility
Imports TALBETRA.StrUtility
Imports TALBETRA.ClsReportconst
Imports TALBETRA.ClsReportFunc


Partial Public Class ClsPrtput

    '*********************************************************************************
    '*　処理名　：J07031FS6
    '*
    '*　機能　　：基本計画_3_点検（社会資本・社会基盤）_社会資本整備計画_年度別完成箇所数（H20～H29）の代替コードを作成する
    '*********************************************************************************
    Public Function J07031FS6() As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it even when the
        ' query itself throws; starting as Nothing lets the disposal check skip a reader that was
        ' never opened.
        Dim rds As OdbcDataReader = Nothing
        ' The result starts False, but every failure path below throws, so a caller sees either
        ' True or an exception.
        J07031FS6 = False

        'SQL文の編集
        Dim sql As String = "select "
        ' Each column is aliased with its table prefix, tb1_ or tb2_, and the loop reads values
        ' back through these aliases, so renaming an alias here means changing the matching
        ' rds(...) lookup too.
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.J201001 as tb1_J201001"
        sql &= ",tb1.J201002 as tb1_J201002"
        sql &= ",tb1.J201003 as tb1_J201003"
        sql &= ",tb1.J201004 as tb1_J201004"
        sql &= ",tb1.J201005 as tb1_J201005"
        sql &= ",tb1.J201006 as tb1_J201006"
        sql &= ",tb1.J201007 as tb1_J201007"
        sql &= ",tb1.J201008 as tb1_J201008"
        sql &= ",tb1.J201009 as tb1_J201009"
        sql &= ",tb1.J201010 as tb1_J201010"
        sql &= ",tb1.J201011 as tb1_J201011"
        sql &= ",tb1.J201012 as tb1_J201012"
        sql &= ",tb1.J201013 as tb1_J201013"
        sql &= ",tb1.J201014 as tb1_J201014"
        sql &= ",tb1.J201015 as tb1_J201015"
        ' The tb1 columns come in nine groups of fifteen, J2010xx through J2019xx; the update
        ' below writes only suffixes 01 to 09 of each group, one suffix per DIV value.
        sql &= ",tb1.J201101 as tb1_J201101"
        sql &= ",tb1.J201102 as tb1_J201102"
        sql &= ",tb1.J201103 as tb1_J201103"
        sql &= ",tb1.J201104 as tb1_J201104"
        sql &= ",tb1.J201105 as tb1_J201105"
        sql &= ",tb1.J201106 as tb1_J201106"
        sql &= ",tb1.J201107 as tb1_J201107"
        sql &= ",tb1.J201108 as tb1_J201108"
        sql &= ",tb1.J201109 as tb1_J201109"
        sql &= ",tb1.J201110 as tb1_J201110"
        sql &= ",tb1.J201111 as tb1_J201111"
        sql &= ",tb1.J201112 as tb1_J201112"
        sql &= ",tb1.J201113 as tb1_J201113"
        sql &= ",tb1.J201114 as tb1_J201114"
        sql &= ",tb1.J201115 as tb1_J201115"
        sql &= ",tb1.J201201 as tb1_J201201"
        sql &= ",tb1.J201202 as tb1_J201202"
        sql &= ",tb1.J201203 as tb1_J201203"
        sql &= ",tb1.J201204 as tb1_J201204"
        sql &= ",tb1.J201205 as tb1_J201205"
        sql &= ",tb1.J201206 as tb1_J201206"
        sql &= ",tb1.J201207 as tb1_J201207"
        sql &= ",tb1.J201208 as tb1_J201208"
        sql &= ",tb1.J201209 as tb1_J201209"
        sql &= ",tb1.J201210 as tb1_J201210"
        sql &= ",tb1.J201211 as tb1_J201211"
        sql &= ",tb1.J201212 as tb1_J201212"
        sql &= ",tb1.J201213 as tb1_J201213"
        sql &= ",tb1.J201214 as tb1_J201214"
        sql &= ",tb1.J201215 as tb1_J201215"
        sql &= ",tb1.J201301 as tb1_J201301"
        sql &= ",tb1.J201302 as tb1_J201302"
        sql &= ",tb1.J201303 as tb1_J201303"
        sql &= ",tb1.J201304 as tb1_J201304"
        sql &= ",tb1.J201305 as tb1_J201305"
        sql &= ",tb1.J201306 as tb1_J201306"
        sql &= ",tb1.J201307 as tb1_J201307"
        sql &= ",tb1.J201308 as tb1_J201308"
        sql &= ",tb1.J201309 as tb1_J201309"
        sql &= ",tb1.J201310 as tb1_J201310"
        sql &= ",tb1.J201311 as tb1_J201311"
        sql &= ",tb1.J201312 as tb1_J201312"
        sql &= ",tb1.J201313 as tb1_J201313"
        sql &= ",tb1.J201314 as tb1_J201314"
        sql &= ",tb1.J201315 as tb1_J201315"
        sql &= ",tb1.J201401 as tb1_J201401"
        sql &= ",tb1.J201402 as tb1_J201402"
        sql &= ",tb1.J201403 as tb1_J201403"
        sql &= ",tb1.J201404 as tb1_J201404"
        sql &= ",tb1.J201405 as tb1_J201405"
        sql &= ",tb1.J201406 as tb1_J201406"
        sql &= ",tb1.J201407 as tb1_J201407"
        sql &= ",tb1.J201408 as tb1_J201408"
        sql &= ",tb1.J201409 as tb1_J201409"
        sql &= ",tb1.J201410 as tb1_J201410"
        sql &= ",tb1.J201411 as tb1_J201411"
        sql &= ",tb1.J201412 as tb1_J201412"
        sql &= ",tb1.J201413 as tb1_J201413"
        sql &= ",tb1.J201414 as tb1_J201414"
        sql &= ",tb1.J201415 as tb1_J201415"
        sql &= ",tb1.J201501 as tb1_J201501"
        sql &= ",tb1.J201502 as tb1_J201502"
        sql &= ",tb1.J201503 as tb1_J201503"
        sql &= ",tb1.J201504 as tb1_J201504"
        sql &= ",tb1.J201505 as tb1_J201505"
        sql &= ",tb1.J201506 as tb1_J201506"
        sql &= ",tb1.J201507 as tb1_J201507"
        sql &= ",tb1.J201508 as tb1_J201508"
        sql &= ",tb1.J201509 as tb1_J201509"
        sql &= ",tb1.J201510 as tb1_J201510"
        sql &= ",tb1.J201511 as tb1_J201511"
        sql &= ",tb1.J201512 as tb1_J201512"
        sql &= ",tb1.J201513 as tb1_J201513"
        sql &= ",tb1.J201514 as tb1_J201514"
        sql &= ",tb1.J201515 as tb1_J201515"
        sql &= ",tb1.J201601 as tb1_J201601"
        sql &= ",tb1.J201602 as tb1_J201602"
        sql &= ",tb1.J201603 as tb1_J201603"
        sql &= ",tb1.J201604 as tb1_J201604"
        sql &= ",tb1.J201605 as tb1_J201605"
        sql &= ",tb1.J201606 as tb1_J201606"
        sql &= ",tb1.J201607 as tb1_J201607"
        sql &= ",tb1.J201608 as tb1_J201608"
        sql &= ",tb1.J201609 as tb1_J201609"
        sql &= ",tb1.J201610 as tb1_J201610"
        sql &= ",tb1.J201611 as tb1_J201611"
        sql &= ",tb1.J201612 as tb1_J201612"
        sql &= ",tb1.J201613 as tb1_J201613"
        sql &= ",tb1.J201614 as tb1_J201614"
        sql &= ",tb1.J201615 as tb1_J201615"
        sql &= ",tb1.J201701 as tb1_J201701"
        sql &= ",tb1.J201702 as tb1_J201702"
        sql &= ",tb1.J201703 as tb1_J201703"
        sql &= ",tb1.J201704 as tb1_J201704"
        sql &= ",tb1.J201705 as tb1_J201705"
        sql &= ",tb1.J201706 as tb1_J201706"
        sql &= ",tb1.J201707 as tb1_J201707"
        sql &= ",tb1.J201708 as tb1_J201708"
        sql &= ",tb1.J201709 as tb1_J201709"
        sql &= ",tb1.J201710 as tb1_J201710"
        sql &= ",tb1.J201711 as tb1_J201711"
        sql &= ",tb1.J201712 as tb1_J201712"
        sql &= ",tb1.J201713 as tb1_J201713"
        sql &= ",tb1.J201714 as tb1_J201714"
        sql &= ",tb1.J201715 as tb1_J201715"
        sql &= ",tb1.J201801 as tb1_J201801"
        sql &= ",tb1.J201802 as tb1_J201802"
        sql &= ",tb1.J201803 as tb1_J201803"
        sql &= ",tb1.J201804 as tb1_J201804"
        sql &= ",tb1.J201805 as tb1_J201805"
        sql &= ",tb1.J201806 as tb1_J201806"
        sql &= ",tb1.J201807 as tb1_J201807"
        sql &= ",tb1.J201808 as tb1_J201808"
        sql &= ",tb1.J201809 as tb1_J201809"
        sql &= ",tb1.J201810 as tb1_J201810"
        sql &= ",tb1.J201811 as tb1_J201811"
        sql &= ",tb1.J201812 as tb1_J201812"
        sql &= ",tb1.J201813 as tb1_J201813"
        sql &= ",tb1.J201814 as tb1_J201814"
        sql &= ",tb1.J201815 as tb1_J201815"
        sql &= ",tb1.J201901 as tb1_J201901"
        sql &= ",tb1.J201902 as tb1_J201902"
        sql &= ",tb1.J201903 as tb1_J201903"
        sql &= ",tb1.J201904 as tb1_J201904"
        sql &= ",tb1.J201905 as tb1_J201905"
        sql &= ",tb1.J201906 as tb1_J201906"
        sql &= ",tb1.J201907 as tb1_J201907"
        sql &= ",tb1.J201908 as tb1_J201908"
        sql &= ",tb1.J201909 as tb1_J201909"
        sql &= ",tb1.J201910 as tb1_J201910"
        sql &= ",tb1.J201911 as tb1_J201911"
        sql &= ",tb1.J201912 as tb1_J201912"
        sql &= ",tb1.J201913 as tb1_J201913"
        sql &= ",tb1.J201914 as tb1_J201914"
        sql &= ",tb1.J201915 as tb1_J201915"
        '2020-05-21 e-LTES掲載不備対応 Start
        sql &= ",tb2.DIV as tb2_DIV"
        ' J0010 maps onto the J2010 group as quoted text, and J0011 to J0019 map onto the J2011 to
        ' J2019 groups as bare numbers.
        sql &= ",tb2.J0010 as tb2_J0010"
        sql &= ",tb2.J0011 as tb2_J0011"
        sql &= ",tb2.J0012 as tb2_J0012"
        sql &= ",tb2.J0013 as tb2_J0013"
        sql &= ",tb2.J0014 as tb2_J0014"
        sql &= ",tb2.J0015 as tb2_J0015"
        sql &= ",tb2.J0016 as tb2_J0016"
        sql &= ",tb2.J0017 as tb2_J0017"
        sql &= ",tb2.J0018 as tb2_J0018"
        sql &= ",tb2.J0019 as tb2_J0019"
        ' JISYFINP2 supplies the key columns and is also the table the loop updates, so every
        ' UPDATE targets a row this query has just returned.
        sql &= " from JISYFINP2 as tb1"
        ' Joining on all three key columns means a JISYFINP2 row with no matching JISY08F31 row is
        ' never touched, while one JISYFINP2 row comes back once for each of its DIV rows.
        sql &= " inner join JISY08F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limits DIV to the nine values 10 to 18 that the If chains handle; since each chain has
        ' one branch per value, every row read adds exactly one assignment to each of the nine
        ' column groups.
        sql &= " where tb2.DIV between 10 and 18"
        ' NENDO is compared as quoted text and TCD as a bare number; ordering by DIV makes the
        ' updates for one key run from slot 01 up to slot 09.
        sql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            '読込み
            rds = db.ExecuteSql2(sql, -1)

            ' With no matching rows nothing is written and the method still returns True.
            If rds.HasRows Then
                ' Each row's values are read through rds while the reader is positioned on it, so
                ' the whole UPDATE must be built inside this loop body.
                While rds.Read()
                    ' Each row builds its own UPDATE from scratch, so no text from one row carries
                    ' into the next.
                    Dim sqlud As String = "UPDATE JISYFINP2 SET "
                    ' Setting NENDO to its own value changes nothing, but it gives the SET list a
                    ' first item, so every later assignment can start with a comma whichever DIV
                    ' branch fires.
                    sqlud += " NENDO =  " & "'" + rds("tb1_NENDO") + "'"

                    ' Doubling each single quote keeps the text inside its SQL literal, so a value
                    ' a'b is written as 'a''b'. An empty J0010 stays an empty quoted string, not
                    ' NULL, because this part lies before nullPos.
                    If rds("tb2_DIV") = 10 Then sqlud += ",J201001 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 11 Then sqlud += ",J201002 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 12 Then sqlud += ",J201003 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 13 Then sqlud += ",J201004 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 14 Then sqlud += ",J201005 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 15 Then sqlud += ",J201006 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 16 Then sqlud += ",J201007 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If rds("tb2_DIV") = 17 Then sqlud += ",J201008 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' The rule for every chain is that the column suffix is DIV minus 9, so DIV 13
                    ' writes J201004, J201104 and so on through J201904.
                    If rds("tb2_DIV") = 18 Then sqlud += ",J201009 =  " & "'" + rds("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' nullPos records where the bare numeric assignments begin, and the NULL
                    ' rewrite after the chains applies only from here on, so text in the J2010
                    ' assignment stays as written even if it contains "=  ,". Example: for DIV 12
                    ' with J0011 empty and J0012 equal to 5, the tail ",J201103 =  ,J201203 =  5"
                    ' gains a comma, becomes ",J201103 =  NULL,J201203 =  5," and then loses the
                    ' comma again.
                    Dim nullPos As Integer = sqlud.Length
                    ' Numeric values are concatenated without quotes, so the ToString result goes
                    ' straight into the SQL; an empty result leaves "=  " with nothing after it
                    ' until the NULL rewrite fills it in.
                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201101 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201102 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201103 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201104 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201105 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201106 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201107 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201108 =  " & rds("tb2_J0011").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201109 =  " & rds("tb2_J0011").ToString()

                    ' Applies the same DIV-to-suffix mapping to J0012 and the J2012 group; each
                    ' chain must keep exactly two spaces after "=" because the NULL rewrite
                    ' matches "=  ," literally.
                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201201 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201202 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201203 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201204 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201205 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201206 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201207 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201208 =  " & rds("tb2_J0012").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201209 =  " & rds("tb2_J0012").ToString()

                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201301 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201302 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201303 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201304 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201305 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201306 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201307 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201308 =  " & rds("tb2_J0013").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201309 =  " & rds("tb2_J0013").ToString()

                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201401 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201402 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201403 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201404 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201405 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201406 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201407 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201408 =  " & rds("tb2_J0014").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201409 =  " & rds("tb2_J0014").ToString()

                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201501 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201502 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201503 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201504 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201505 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201506 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201507 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201508 =  " & rds("tb2_J0015").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201509 =  " & rds("tb2_J0015").ToString()

                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201601 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201602 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201603 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201604 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201605 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201606 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201607 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201608 =  " & rds("tb2_J0016").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201609 =  " & rds("tb2_J0016").ToString()

                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201701 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201702 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201703 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201704 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201705 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201706 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201707 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201708 =  " & rds("tb2_J0017").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201709 =  " & rds("tb2_J0017").ToString()

                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201801 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201802 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201803 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201804 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201805 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201806 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201807 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201808 =  " & rds("tb2_J0018").ToString()
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201809 =  " & rds("tb2_J0018").ToString()

                    ' J0019 gives the last assignment; the temporary trailing comma added during
                    ' the NULL rewrite is what lets an empty J0019, which has no following comma,
                    ' still be matched and turned into NULL.
                    If rds("tb2_DIV") = 10 Then sqlud &= ",J201901 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 11 Then sqlud &= ",J201902 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 12 Then sqlud &= ",J201903 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 13 Then sqlud &= ",J201904 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 14 Then sqlud &= ",J201905 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 15 Then sqlud &= ",J201906 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 16 Then sqlud &= ",J201907 =  " & rds("tb2_J0019").ToString()
                    If rds("tb2_DIV") = 17 Then sqlud &= ",J201908 =  " & rds("tb2_J0019").ToString()
                    ' After this chain, the SET list holds NENDO plus exactly nine assignments,
                    ' one per group, all with the same suffix.
                    If rds("tb2_DIV") = 18 Then sqlud &= ",J201909 =  " & rds("tb2_J0019").ToString()

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlud = sqlud.Substring(0, nullPos) & (sqlud.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause reuses the key of the row just read, with NENDO quoted and
                    ' TCD and HCD bare, so each UPDATE changes only the JISYFINP2 row that
                    ' produced it.
                    sqlud += " where NENDO = " & "'" & rds("tb1_NENDO") & "'" _
                        & " and TCD = " & rds("tb1_TCD") _
                        & " and HCD = " & rds("tb1_HCD") & ";"

                    ' Runs the update at once for this row; later rows with the same key set other
                    ' suffix columns, so their updates add to each other rather than overwrite.
                    db.ExecuteSql(sqlud, -1)
                End While
            End If
            '2020-05-21 e-LTES掲載不備対応 End
            J07031FS6 = True
        Catch ex As Exception
            ' Adds the method name to the front of the message and keeps the original as the inner
            ' exception, so a failure in the read or in any single UPDATE reaches the caller with
            ' its source named; updates already run are not undone here.
            Throw New Exception("J07031FS6 " & ex.Message, ex)
        Finally
            ' Releases the reader on both the success path and the exception path.
            If rds IsNot Nothing Then rds.Dispose()
        End Try
    End Function

End Class
