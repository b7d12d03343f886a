' Copies values from JISY08F41B into JISYFINP3 for the year in gﾈﾝﾄﾞ and the code in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One joined query reads each JISYFINP3 row together with its JISY08F41B rows
' whose DIV lies between 19 and 27. For every joined row, a separate UPDATE is built as a string
' and run through the shared db object. DIV picks which of nine numbered column slots receives the
' source fields: DIV 19 fills the columns ending in 01, and DIV 27 fills those ending in 09. gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must hold the wanted values before the method is called, since they alone
' restrict which rows are read.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Returns True once every joined row has been written back, including when the join finds no
    ''' rows. On any failure the exception is rethrown rather than False being returned, so callers
    ''' must catch exceptions and cannot rely on testing the result.
    ''' </summary>
    Function J07046FS7() As Boolean
        '-----------------------------------------------------
        '機能：JISY08F41BのDIV19～27の値を取得しJISYFINP3の対応する項目にセットする
        '
        '戻り：True=正常終了、False=異常終了
        '-----------------------------------------------------
        Dim wSQL As String = ""
        ' Declared outside the Try so that the Finally block can still dispose it when the query
        ' or one of the updates throws.
        Dim reader As OdbcDataReader = Nothing
        ' Stays False until the loop has finished, and is only returned after a complete run.
        Dim rtn As Boolean = False

        ' Every column is aliased with its table prefix (tb1_ or tb2_), and the reader looks
        ' values up by these aliases. Renaming an alias therefore means changing the matching
        ' reader("...") lookups below.
        wSQL = "select "
        wSQL += " tb1.NENDO as tb1_NENDO"
        wSQL += ",tb1.TCD as tb1_TCD"
        wSQL += ",tb1.HCD as tb1_HCD"
        wSQL += ",tb1.J301001 as tb1_J301001"
        wSQL += ",tb1.J301002 as tb1_J301002"
        wSQL += ",tb1.J301003 as tb1_J301003"
        wSQL += ",tb1.J301004 as tb1_J301004"
        wSQL += ",tb1.J301005 as tb1_J301005"
        wSQL += ",tb1.J301006 as tb1_J301006"
        wSQL += ",tb1.J301007 as tb1_J301007"
        wSQL += ",tb1.J301008 as tb1_J301008"
        wSQL += ",tb1.J301009 as tb1_J301009"
        wSQL += ",tb1.J301010 as tb1_J301010"
        wSQL += ",tb1.J301011 as tb1_J301011"
        wSQL += ",tb1.J301012 as tb1_J301012"
        wSQL += ",tb1.J301013 as tb1_J301013"
        wSQL += ",tb1.J301014 as tb1_J301014"
        wSQL += ",tb1.J301015 as tb1_J301015"
        wSQL += ",tb1.J301101 as tb1_J301101"
        wSQL += ",tb1.J301102 as tb1_J301102"
        wSQL += ",tb1.J301103 as tb1_J301103"
        wSQL += ",tb1.J301104 as tb1_J301104"
        wSQL += ",tb1.J301105 as tb1_J301105"
        wSQL += ",tb1.J301106 as tb1_J301106"
        wSQL += ",tb1.J301107 as tb1_J301107"
        wSQL += ",tb1.J301108 as tb1_J301108"
        wSQL += ",tb1.J301109 as tb1_J301109"
        wSQL += ",tb1.J301110 as tb1_J301110"
        wSQL += ",tb1.J301111 as tb1_J301111"
        wSQL += ",tb1.J301112 as tb1_J301112"
        wSQL += ",tb1.J301113 as tb1_J301113"
        wSQL += ",tb1.J301114 as tb1_J301114"
        wSQL += ",tb1.J301115 as tb1_J301115"
        wSQL += ",tb1.J301201 as tb1_J301201"
        wSQL += ",tb1.J301202 as tb1_J301202"
        wSQL += ",tb1.J301203 as tb1_J301203"
        wSQL += ",tb1.J301204 as tb1_J301204"
        wSQL += ",tb1.J301205 as tb1_J301205"
        wSQL += ",tb1.J301206 as tb1_J301206"
        wSQL += ",tb1.J301207 as tb1_J301207"
        wSQL += ",tb1.J301208 as tb1_J301208"
        wSQL += ",tb1.J301209 as tb1_J301209"
        wSQL += ",tb1.J301210 as tb1_J301210"
        wSQL += ",tb1.J301211 as tb1_J301211"
        wSQL += ",tb1.J301212 as tb1_J301212"
        wSQL += ",tb1.J301213 as tb1_J301213"
        wSQL += ",tb1.J301214 as tb1_J301214"
        wSQL += ",tb1.J301215 as tb1_J301215"
        wSQL += ",tb1.J301301 as tb1_J301301"
        wSQL += ",tb1.J301302 as tb1_J301302"
        wSQL += ",tb1.J301303 as tb1_J301303"
        wSQL += ",tb1.J301304 as tb1_J301304"
        wSQL += ",tb1.J301305 as tb1_J301305"
        wSQL += ",tb1.J301306 as tb1_J301306"
        wSQL += ",tb1.J301307 as tb1_J301307"
        wSQL += ",tb1.J301308 as tb1_J301308"
        wSQL += ",tb1.J301309 as tb1_J301309"
        wSQL += ",tb1.J301310 as tb1_J301310"
        wSQL += ",tb1.J301311 as tb1_J301311"
        wSQL += ",tb1.J301312 as tb1_J301312"
        wSQL += ",tb1.J301313 as tb1_J301313"
        wSQL += ",tb1.J301314 as tb1_J301314"
        wSQL += ",tb1.J301315 as tb1_J301315"
        wSQL += ",tb1.J301401 as tb1_J301401"
        wSQL += ",tb1.J301402 as tb1_J301402"
        wSQL += ",tb1.J301403 as tb1_J301403"
        wSQL += ",tb1.J301404 as tb1_J301404"
        wSQL += ",tb1.J301405 as tb1_J301405"
        wSQL += ",tb1.J301406 as tb1_J301406"
        wSQL += ",tb1.J301407 as tb1_J301407"
        wSQL += ",tb1.J301408 as tb1_J301408"
        wSQL += ",tb1.J301409 as tb1_J301409"
        wSQL += ",tb1.J301410 as tb1_J301410"
        wSQL += ",tb1.J301411 as tb1_J301411"
        wSQL += ",tb1.J301412 as tb1_J301412"
        wSQL += ",tb1.J301413 as tb1_J301413"
        wSQL += ",tb1.J301414 as tb1_J301414"
        wSQL += ",tb1.J301415 as tb1_J301415"
        wSQL += ",tb1.J301501 as tb1_J301501"
        wSQL += ",tb1.J301502 as tb1_J301502"
        wSQL += ",tb1.J301503 as tb1_J301503"
        wSQL += ",tb1.J301504 as tb1_J301504"
        wSQL += ",tb1.J301505 as tb1_J301505"
        wSQL += ",tb1.J301506 as tb1_J301506"
        wSQL += ",tb1.J301507 as tb1_J301507"
        wSQL += ",tb1.J301508 as tb1_J301508"
        wSQL += ",tb1.J301509 as tb1_J301509"
        wSQL += ",tb1.J301510 as tb1_J301510"
        wSQL += ",tb1.J301511 as tb1_J301511"
        wSQL += ",tb1.J301512 as tb1_J301512"
        wSQL += ",tb1.J301513 as tb1_J301513"
        wSQL += ",tb1.J301514 as tb1_J301514"
        wSQL += ",tb1.J301515 as tb1_J301515"

        wSQL += ",tb1.J301701 as tb1_J301701"
        wSQL += ",tb1.J301702 as tb1_J301702"
        wSQL += ",tb1.J301703 as tb1_J301703"
        wSQL += ",tb1.J301704 as tb1_J301704"
        wSQL += ",tb1.J301705 as tb1_J301705"
        wSQL += ",tb1.J301706 as tb1_J301706"
        wSQL += ",tb1.J301707 as tb1_J301707"
        wSQL += ",tb1.J301708 as tb1_J301708"
        wSQL += ",tb1.J301709 as tb1_J301709"
        wSQL += ",tb1.J301710 as tb1_J301710"
        wSQL += ",tb1.J301711 as tb1_J301711"
        wSQL += ",tb1.J301712 as tb1_J301712"
        wSQL += ",tb1.J301713 as tb1_J301713"
        wSQL += ",tb1.J301714 as tb1_J301714"
        wSQL += ",tb1.J301715 as tb1_J301715"
        wSQL += ",tb1.J301801 as tb1_J301801"
        wSQL += ",tb1.J301802 as tb1_J301802"
        wSQL += ",tb1.J301803 as tb1_J301803"
        wSQL += ",tb1.J301804 as tb1_J301804"
        wSQL += ",tb1.J301805 as tb1_J301805"
        wSQL += ",tb1.J301806 as tb1_J301806"
        wSQL += ",tb1.J301807 as tb1_J301807"
        wSQL += ",tb1.J301808 as tb1_J301808"
        wSQL += ",tb1.J301809 as tb1_J301809"
        wSQL += ",tb1.J301810 as tb1_J301810"
        wSQL += ",tb1.J301811 as tb1_J301811"
        wSQL += ",tb1.J301812 as tb1_J301812"
        wSQL += ",tb1.J301813 as tb1_J301813"
        wSQL += ",tb1.J301814 as tb1_J301814"
        wSQL += ",tb1.J301815 as tb1_J301815"

        wSQL += ",tb1.J301901 as tb1_J301901"
        wSQL += ",tb1.J301902 as tb1_J301902"
        wSQL += ",tb1.J301903 as tb1_J301903"
        wSQL += ",tb1.J301904 as tb1_J301904"
        wSQL += ",tb1.J301905 as tb1_J301905"
        wSQL += ",tb1.J301906 as tb1_J301906"
        wSQL += ",tb1.J301907 as tb1_J301907"
        wSQL += ",tb1.J301908 as tb1_J301908"
        wSQL += ",tb1.J301909 as tb1_J301909"
        wSQL += ",tb1.J301910 as tb1_J301910"
        wSQL += ",tb1.J301911 as tb1_J301911"
        wSQL += ",tb1.J301912 as tb1_J301912"
        wSQL += ",tb1.J301913 as tb1_J301913"
        wSQL += ",tb1.J301914 as tb1_J301914"
        wSQL += ",tb1.J301915 as tb1_J301915"

        ' DIV chooses the target slot. J0010 is copied as quoted text, and J0011 to J0015 and
        ' J0017 to J0019 are copied unquoted. J0016 is not selected.
        wSQL += ",tb2.DIV as tb2_DIV"
        wSQL += ",tb2.J0010 as tb2_J0010"
        wSQL += ",tb2.J0011 as tb2_J0011"
        wSQL += ",tb2.J0012 as tb2_J0012"
        wSQL += ",tb2.J0013 as tb2_J0013"
        wSQL += ",tb2.J0014 as tb2_J0014"
        wSQL += ",tb2.J0015 as tb2_J0015"
        wSQL += ",tb2.J0017 as tb2_J0017"
        wSQL += ",tb2.J0018 as tb2_J0018"
        wSQL += ",tb2.J0019 as tb2_J0019"
        ' The alias tb1 is the table being updated, and tb2 supplies the values.
        wSQL += " from JISYFINP3 as tb1"
        ' The join uses all three keys, NENDO, TCD and HCD. A JISYFINP3 row with no JISY08F41B row
        ' in the DIV range is never updated. A row with several matching DIV values is updated
        ' once per match, each time in a different slot.
        wSQL += " inner join JISY08F41B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 19 to 27 matches the nine If branches in each block below exactly. Because of
        ' this, each joined row sets one column per source field.
        wSQL += " where tb2.DIV between 19 and 27"
        ' NENDO is compared as quoted text with single quotes doubled. TCD is appended unquoted
        ' through ToString, so its value must read as a number. Ordering by DIV makes slots fill
        ' in ascending order. If two source rows share all three keys and the same DIV, the later
        ' UPDATE overwrites the earlier one.
        wSQL += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try


            ' The reader is assigned before anything else can fail inside the Try, so the Finally
            ' block disposes it in every path after this point.
            reader = db.ExecuteSql2(wSQL, -1)

            ' With an empty join, no UPDATE is run and the method still reports success.
            If reader.HasRows Then

                '結果を書き込み
                While reader.Read

                    ' Each joined row gets a fresh statement. Setting NENDO to its own value
                    ' changes nothing, but it gives the SET list a first item, so every assignment
                    ' appended afterwards can begin with a comma.
                    Dim sSQL = "UPDATE JISYFINP3 SET "
                    '年度--------------------------------
                    sSQL += " NENDO =  " & "'" + Replace(CStr(reader("tb1_NENDO")), "'", "''") + "'"

                    ' Slot number = DIV − 18, written as two digits. For example, DIV 23 sends
                    ' J0010 to J301005. Exactly one of these nine lines matches a given row. J0010
                    ' is quoted and has its single quotes doubled.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301001 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301002 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301003 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301004 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301005 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301006 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301007 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301008 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301009 =  " & "'" + Replace(CStr(reader("tb2_J0010")), "'", "''") + "'"


                    ' Marks where the unquoted assignments begin. The NULL substitution below only
                    ' scans text after this point, so the NENDO and J0010 values written earlier
                    ' stay unchanged even if they contain the searched pattern.
                    Dim nullPos As Integer = sSQL.Length
                    ' J0011 to J0019 are inserted without quotes, so each must hold a
                    ' numeric value. DBNull.ToString() gives an empty string, which leaves
                    ' "J3011nn =" with no value; that assignment is given NULL before the WHERE.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301101 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301102 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301103 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301104 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301105 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301106 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301107 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301108 =  " & reader("tb2_J0011").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301109 =  " & reader("tb2_J0011").ToString

                    ' Same DIV-to-slot mapping for the next source field: J0012 goes to J3012nn.
                    ' Each later block follows the pattern J001k to J301knn.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301201 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301202 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301203 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301204 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301205 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301206 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301207 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301208 =  " & reader("tb2_J0012").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301209 =  " & reader("tb2_J0012").ToString

                    ' J0013 goes to J3013nn, with nn = DIV − 18 as above.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301301 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301302 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301303 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301304 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301305 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301306 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301307 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301308 =  " & reader("tb2_J0013").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301309 =  " & reader("tb2_J0013").ToString

                    ' J0014 goes to J3014nn. For example, DIV 27 writes J301409.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301401 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301402 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301403 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301404 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301405 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301406 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301407 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301408 =  " & reader("tb2_J0014").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301409 =  " & reader("tb2_J0014").ToString

                    ' J0015 goes to J3015nn.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301501 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301502 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301503 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301504 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301505 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301506 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301507 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301508 =  " & reader("tb2_J0015").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301509 =  " & reader("tb2_J0015").ToString

                    ' The field numbering skips 16 here, so J3016nn columns are never assigned and
                    ' keep their stored values.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301701 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301702 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301703 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301704 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301705 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301706 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301707 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301708 =  " & reader("tb2_J0017").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301709 =  " & reader("tb2_J0017").ToString

                    ' J0018 goes to J3018nn.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301801 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301802 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301803 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301804 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301805 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301806 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301807 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301808 =  " & reader("tb2_J0018").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301809 =  " & reader("tb2_J0018").ToString

                    ' J0019 goes to J3019nn. It is the last assignment appended, which is why a
                    ' trailing comma is added before the substitution below.
                    If reader("tb2_DIV") = 19 Then sSQL += ",J301901 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 20 Then sSQL += ",J301902 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 21 Then sSQL += ",J301903 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 22 Then sSQL += ",J301904 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 23 Then sSQL += ",J301905 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 24 Then sSQL += ",J301906 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 25 Then sSQL += ",J301907 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 26 Then sSQL += ",J301908 =  " & reader("tb2_J0019").ToString
                    If reader("tb2_DIV") = 27 Then sSQL += ",J301909 =  " & reader("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sSQL = sSQL.Substring(0, nullPos) & (sSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Targets the one JISYFINP3 row from the join by its own three key values, not
                    ' by the global filter. NENDO is quoted and escaped, while TCD and HCD are
                    ' appended unquoted as numbers.
                    sSQL += " where NENDO = '" & Replace(CStr(reader("tb1_NENDO")), "'", "''") & "'" & " and TCD = " & reader("tb1_TCD") & " and HCD = " & reader("tb1_HCD") & ";"

                    ' Each UPDATE runs on its own while the reader is still positioned on the
                    ' current row. This method opens no transaction, so updates issued for earlier
                    ' rows are not undone if a later one fails.
                    db.ExecuteSql(sSQL, -1)

                End While

            End If

            ' Reached only after every joined row has been read and its update has run without an
            ' exception.
            rtn = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException. Because the exception propagates, rtn is never returned as False.
            Throw New Exception("J07046FS7 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is closed even when an update or the
            ' wrapping Throw leaves the method early.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        Return rtn
    End Function


End Class
