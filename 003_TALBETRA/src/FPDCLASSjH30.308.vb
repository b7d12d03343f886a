' Exports JISY05 rows for a year range and one prefecture, optionally one insurer, into a
' fixed-width Shift-JIS file of four lines per row. DJOY0400 builds the query first, quoting the
' year bounds with DJOY0400文字列 and checking the numeric codes with DJOY0400数値. It then opens the
' file, runs the query through dbj.ExecuteSql2 and formats each row in memory before writing it.
' Each line has a 100-column header and five groups of ten fields, and the fourth line adds five
' more numbers. OUTCNT counts this call's records and is added to JISCNT at the end, unless none
' were written, in which case the file is deleted.
Partial Public Class FPDCLASSjH30

    '*201510追加*
    '【支援】学校安全支援事業費実績移行
    Public Function DJOY0400(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' DR is declared before the Try so the Finally block can dispose it on every path.
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        ' The whole query is finished before the Try begins and before the StreamWriter exists. An
        ' error while building it therefore leaves any earlier file at gPATH untouched, because
        ' the writer that would overwrite that file is created only inside the Try.
        Dim mySql As String = ""
        ' wstr is emptied at the start of each row and collects the four lines of that one record.
        ' Nothing from an earlier row or a failed row carries over into the next record.
        Dim wstr As String = ""

        ' Every column is aliased with a tb1_ prefix and read back through that alias with
        ' DR.Item. Renaming an alias on one side only makes DR.Item throw at the first record.
        mySql = "select "
        '**********
        'テーブル JISY05 【支援】学校安全支援事業費実績
        '**********
        mySql &= " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD are used twice inside the loop. They give the digits of every header, and
        ' they are spliced unquoted into the WHERE text of the 保険者マスタ lookups, in whatever string
        ' form the reader returns them.
        mySql &= ",tb1.TCD as tb1_TCD"
        mySql &= ",tb1.HCD as tb1_HCD"
        ' The names are J001, then a position digit from 0 to 9, then a group number from 01 to
        ' 20. With NENDO, TCD, HCD and the five J02 columns, the query returns 208 columns. The
        ' order of this list has no effect on the file, because the loop reads every column by its
        ' alias in its own fixed order.
        mySql &= ",tb1.J001001 as tb1_J001001"
        mySql &= ",tb1.J001101 as tb1_J001101"
        mySql &= ",tb1.J001201 as tb1_J001201"
        mySql &= ",tb1.J001301 as tb1_J001301"
        mySql &= ",tb1.J001401 as tb1_J001401"
        mySql &= ",tb1.J001501 as tb1_J001501"
        mySql &= ",tb1.J001601 as tb1_J001601"
        mySql &= ",tb1.J001701 as tb1_J001701"
        mySql &= ",tb1.J001801 as tb1_J001801"
        mySql &= ",tb1.J001901 as tb1_J001901"
        ' Group 02 lands on the first line as well. Groups 01 to 05 share that line, one
        ' 166-column block each, in group order.
        mySql &= ",tb1.J001002 as tb1_J001002"
        mySql &= ",tb1.J001102 as tb1_J001102"
        mySql &= ",tb1.J001202 as tb1_J001202"
        mySql &= ",tb1.J001302 as tb1_J001302"
        mySql &= ",tb1.J001402 as tb1_J001402"
        mySql &= ",tb1.J001502 as tb1_J001502"
        mySql &= ",tb1.J001602 as tb1_J001602"
        mySql &= ",tb1.J001702 as tb1_J001702"
        mySql &= ",tb1.J001802 as tb1_J001802"
        mySql &= ",tb1.J001902 as tb1_J001902"
        mySql &= ",tb1.J001003 as tb1_J001003"
        mySql &= ",tb1.J001103 as tb1_J001103"
        mySql &= ",tb1.J001203 as tb1_J001203"
        mySql &= ",tb1.J001303 as tb1_J001303"
        mySql &= ",tb1.J001403 as tb1_J001403"
        mySql &= ",tb1.J001503 as tb1_J001503"
        mySql &= ",tb1.J001603 as tb1_J001603"
        mySql &= ",tb1.J001703 as tb1_J001703"
        mySql &= ",tb1.J001803 as tb1_J001803"
        mySql &= ",tb1.J001903 as tb1_J001903"
        mySql &= ",tb1.J001004 as tb1_J001004"
        mySql &= ",tb1.J001104 as tb1_J001104"
        mySql &= ",tb1.J001204 as tb1_J001204"
        mySql &= ",tb1.J001304 as tb1_J001304"
        mySql &= ",tb1.J001404 as tb1_J001404"
        mySql &= ",tb1.J001504 as tb1_J001504"
        mySql &= ",tb1.J001604 as tb1_J001604"
        mySql &= ",tb1.J001704 as tb1_J001704"
        mySql &= ",tb1.J001804 as tb1_J001804"
        mySql &= ",tb1.J001904 as tb1_J001904"
        mySql &= ",tb1.J001005 as tb1_J001005"
        mySql &= ",tb1.J001105 as tb1_J001105"
        mySql &= ",tb1.J001205 as tb1_J001205"
        mySql &= ",tb1.J001305 as tb1_J001305"
        mySql &= ",tb1.J001405 as tb1_J001405"
        mySql &= ",tb1.J001505 as tb1_J001505"
        mySql &= ",tb1.J001605 as tb1_J001605"
        mySql &= ",tb1.J001705 as tb1_J001705"
        mySql &= ",tb1.J001805 as tb1_J001805"
        mySql &= ",tb1.J001905 as tb1_J001905"
        mySql &= ",tb1.J001006 as tb1_J001006"
        mySql &= ",tb1.J001106 as tb1_J001106"
        mySql &= ",tb1.J001206 as tb1_J001206"
        mySql &= ",tb1.J001306 as tb1_J001306"
        mySql &= ",tb1.J001406 as tb1_J001406"
        mySql &= ",tb1.J001506 as tb1_J001506"
        mySql &= ",tb1.J001606 as tb1_J001606"
        mySql &= ",tb1.J001706 as tb1_J001706"
        mySql &= ",tb1.J001806 as tb1_J001806"
        mySql &= ",tb1.J001906 as tb1_J001906"
        mySql &= ",tb1.J001007 as tb1_J001007"
        mySql &= ",tb1.J001107 as tb1_J001107"
        mySql &= ",tb1.J001207 as tb1_J001207"
        mySql &= ",tb1.J001307 as tb1_J001307"
        mySql &= ",tb1.J001407 as tb1_J001407"
        mySql &= ",tb1.J001507 as tb1_J001507"
        mySql &= ",tb1.J001607 as tb1_J001607"
        mySql &= ",tb1.J001707 as tb1_J001707"
        mySql &= ",tb1.J001807 as tb1_J001807"
        mySql &= ",tb1.J001907 as tb1_J001907"
        mySql &= ",tb1.J001008 as tb1_J001008"
        mySql &= ",tb1.J001108 as tb1_J001108"
        mySql &= ",tb1.J001208 as tb1_J001208"
        mySql &= ",tb1.J001308 as tb1_J001308"
        mySql &= ",tb1.J001408 as tb1_J001408"
        mySql &= ",tb1.J001508 as tb1_J001508"
        mySql &= ",tb1.J001608 as tb1_J001608"
        mySql &= ",tb1.J001708 as tb1_J001708"
        mySql &= ",tb1.J001808 as tb1_J001808"
        mySql &= ",tb1.J001908 as tb1_J001908"
        mySql &= ",tb1.J001009 as tb1_J001009"
        mySql &= ",tb1.J001109 as tb1_J001109"
        mySql &= ",tb1.J001209 as tb1_J001209"
        mySql &= ",tb1.J001309 as tb1_J001309"
        mySql &= ",tb1.J001409 as tb1_J001409"
        mySql &= ",tb1.J001509 as tb1_J001509"
        mySql &= ",tb1.J001609 as tb1_J001609"
        mySql &= ",tb1.J001709 as tb1_J001709"
        mySql &= ",tb1.J001809 as tb1_J001809"
        mySql &= ",tb1.J001909 as tb1_J001909"
        mySql &= ",tb1.J001010 as tb1_J001010"
        mySql &= ",tb1.J001110 as tb1_J001110"
        mySql &= ",tb1.J001210 as tb1_J001210"
        mySql &= ",tb1.J001310 as tb1_J001310"
        mySql &= ",tb1.J001410 as tb1_J001410"
        mySql &= ",tb1.J001510 as tb1_J001510"
        mySql &= ",tb1.J001610 as tb1_J001610"
        mySql &= ",tb1.J001710 as tb1_J001710"
        mySql &= ",tb1.J001810 as tb1_J001810"
        mySql &= ",tb1.J001910 as tb1_J001910"
        ' Groups 11 to 15 fill the third line, tagged 03, again at the same offsets as groups 01
        ' to 05.
        mySql &= ",tb1.J001011 as tb1_J001011"
        mySql &= ",tb1.J001111 as tb1_J001111"
        mySql &= ",tb1.J001211 as tb1_J001211"
        mySql &= ",tb1.J001311 as tb1_J001311"
        mySql &= ",tb1.J001411 as tb1_J001411"
        mySql &= ",tb1.J001511 as tb1_J001511"
        mySql &= ",tb1.J001611 as tb1_J001611"
        mySql &= ",tb1.J001711 as tb1_J001711"
        mySql &= ",tb1.J001811 as tb1_J001811"
        mySql &= ",tb1.J001911 as tb1_J001911"
        mySql &= ",tb1.J001012 as tb1_J001012"
        mySql &= ",tb1.J001112 as tb1_J001112"
        mySql &= ",tb1.J001212 as tb1_J001212"
        mySql &= ",tb1.J001312 as tb1_J001312"
        mySql &= ",tb1.J001412 as tb1_J001412"
        mySql &= ",tb1.J001512 as tb1_J001512"
        mySql &= ",tb1.J001612 as tb1_J001612"
        mySql &= ",tb1.J001712 as tb1_J001712"
        mySql &= ",tb1.J001812 as tb1_J001812"
        mySql &= ",tb1.J001912 as tb1_J001912"
        mySql &= ",tb1.J001013 as tb1_J001013"
        mySql &= ",tb1.J001113 as tb1_J001113"
        mySql &= ",tb1.J001213 as tb1_J001213"
        mySql &= ",tb1.J001313 as tb1_J001313"
        mySql &= ",tb1.J001413 as tb1_J001413"
        mySql &= ",tb1.J001513 as tb1_J001513"
        mySql &= ",tb1.J001613 as tb1_J001613"
        mySql &= ",tb1.J001713 as tb1_J001713"
        mySql &= ",tb1.J001813 as tb1_J001813"
        mySql &= ",tb1.J001913 as tb1_J001913"
        mySql &= ",tb1.J001014 as tb1_J001014"
        mySql &= ",tb1.J001114 as tb1_J001114"
        mySql &= ",tb1.J001214 as tb1_J001214"
        mySql &= ",tb1.J001314 as tb1_J001314"
        mySql &= ",tb1.J001414 as tb1_J001414"
        mySql &= ",tb1.J001514 as tb1_J001514"
        mySql &= ",tb1.J001614 as tb1_J001614"
        mySql &= ",tb1.J001714 as tb1_J001714"
        mySql &= ",tb1.J001814 as tb1_J001814"
        mySql &= ",tb1.J001914 as tb1_J001914"
        mySql &= ",tb1.J001015 as tb1_J001015"
        mySql &= ",tb1.J001115 as tb1_J001115"
        mySql &= ",tb1.J001215 as tb1_J001215"
        mySql &= ",tb1.J001315 as tb1_J001315"
        mySql &= ",tb1.J001415 as tb1_J001415"
        mySql &= ",tb1.J001515 as tb1_J001515"
        mySql &= ",tb1.J001615 as tb1_J001615"
        mySql &= ",tb1.J001715 as tb1_J001715"
        mySql &= ",tb1.J001815 as tb1_J001815"
        mySql &= ",tb1.J001915 as tb1_J001915"
        ' Groups 16 to 20 fill the fourth line, tagged 04. That line also ends with the five J02
        ' columns listed after group 20.
        mySql &= ",tb1.J001016 as tb1_J001016"
        mySql &= ",tb1.J001116 as tb1_J001116"
        mySql &= ",tb1.J001216 as tb1_J001216"
        mySql &= ",tb1.J001316 as tb1_J001316"
        mySql &= ",tb1.J001416 as tb1_J001416"
        mySql &= ",tb1.J001516 as tb1_J001516"
        mySql &= ",tb1.J001616 as tb1_J001616"
        mySql &= ",tb1.J001716 as tb1_J001716"
        mySql &= ",tb1.J001816 as tb1_J001816"
        mySql &= ",tb1.J001916 as tb1_J001916"
        mySql &= ",tb1.J001017 as tb1_J001017"
        mySql &= ",tb1.J001117 as tb1_J001117"
        mySql &= ",tb1.J001217 as tb1_J001217"
        mySql &= ",tb1.J001317 as tb1_J001317"
        mySql &= ",tb1.J001417 as tb1_J001417"
        mySql &= ",tb1.J001517 as tb1_J001517"
        mySql &= ",tb1.J001617 as tb1_J001617"
        mySql &= ",tb1.J001717 as tb1_J001717"
        mySql &= ",tb1.J001817 as tb1_J001817"
        mySql &= ",tb1.J001917 as tb1_J001917"
        mySql &= ",tb1.J001018 as tb1_J001018"
        mySql &= ",tb1.J001118 as tb1_J001118"
        mySql &= ",tb1.J001218 as tb1_J001218"
        mySql &= ",tb1.J001318 as tb1_J001318"
        mySql &= ",tb1.J001418 as tb1_J001418"
        mySql &= ",tb1.J001518 as tb1_J001518"
        mySql &= ",tb1.J001618 as tb1_J001618"
        mySql &= ",tb1.J001718 as tb1_J001718"
        mySql &= ",tb1.J001818 as tb1_J001818"
        mySql &= ",tb1.J001918 as tb1_J001918"
        mySql &= ",tb1.J001019 as tb1_J001019"
        mySql &= ",tb1.J001119 as tb1_J001119"
        mySql &= ",tb1.J001219 as tb1_J001219"
        mySql &= ",tb1.J001319 as tb1_J001319"
        mySql &= ",tb1.J001419 as tb1_J001419"
        mySql &= ",tb1.J001519 as tb1_J001519"
        mySql &= ",tb1.J001619 as tb1_J001619"
        mySql &= ",tb1.J001719 as tb1_J001719"
        mySql &= ",tb1.J001819 as tb1_J001819"
        mySql &= ",tb1.J001919 as tb1_J001919"
        mySql &= ",tb1.J001020 as tb1_J001020"
        mySql &= ",tb1.J001120 as tb1_J001120"
        mySql &= ",tb1.J001220 as tb1_J001220"
        mySql &= ",tb1.J001320 as tb1_J001320"
        mySql &= ",tb1.J001420 as tb1_J001420"
        mySql &= ",tb1.J001520 as tb1_J001520"
        mySql &= ",tb1.J001620 as tb1_J001620"
        mySql &= ",tb1.J001720 as tb1_J001720"
        mySql &= ",tb1.J001820 as tb1_J001820"
        ' J001920 is the last field of group 20. On the fourth line it sits directly before J0210,
        ' at columns 918 to 930.
        mySql &= ",tb1.J001920 as tb1_J001920"
        ' These five columns go only onto the fourth line, after group 20. J0217 and J0220 are
        ' scaled by 100000000 like positions 6 and 7; J0210, J0211 and J0219 are not scaled.
        mySql &= ",tb1.J0210 as tb1_J0210"
        mySql &= ",tb1.J0211 as tb1_J0211"
        mySql &= ",tb1.J0217 as tb1_J0217"
        mySql &= ",tb1.J0219 as tb1_J0219"
        mySql &= ",tb1.J0220 as tb1_J0220"
        ' Each selected row becomes one record in the file.
        mySql &= " from JISY05 as tb1 "
        ' The insurer and prefecture numbers go through DJOY0400数値 while this string is built,
        ' which is before the Try. A value that is not an integer throws here: no file is created,
        ' OUTCNT and JISCNT keep their previous values, and the message is not rewrapped by the
        ' Catch below. VB string "=" treats Nothing as equal to "", so a Nothing insurer number
        ' also takes this all-insurers branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, every insurer of the prefecture is exported. A row passes
            ' only if its NENDO lies between the two quoted bounds, both ends included. Its HCD
            ' must also exist in 保険者マスタ under the same TCD, and 報告マスタ must hold J_FPD = 1 for that
            ' TCD and HCD. A missing 報告マスタ row makes the subquery NULL, which excludes the row;
            ' more than one row for the same TCD and HCD makes the scalar subquery fail. HCD 901
            ' through 914 are always left out.
            mySql &= " where " & " tb1.NENDO between " & DJOY0400文字列(g開始年度) & " and " & DJOY0400文字列(g終了年度) & "   and   tb1.TCD=" & DJOY0400数値(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & "and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The same conditions apply, narrowed to one HCD. An insurer in 901 to 914, absent
            ' from 保険者マスタ or without J_FPD = 1 yields no rows. The file is then deleted instead of
            ' an error being raised.
            mySql &= " where " & " tb1.NENDO between " & DJOY0400文字列(g開始年度) & " and " & DJOY0400文字列(g終了年度) & "   and   tb1.TCD=" & DJOY0400数値(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & DJOY0400数値(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & "and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Only TCD and HCD order the rows, so several years of one insurer come back in no
        ' guaranteed order among themselves. The order uses the stored HCD, not the NEW_HCD
        ' written to the file, so the file need not be sorted by the insurer number it shows.
        mySql &= " ORDER BY" _
            & " TCD ASC" _
            & " , HCD ASC "

        ' Assigning to the function name only sets the pending return value, and execution carries
        ' on. The value changes to True at the end, and only when no exception leaves the method.
        DJOY0400 = False
        ' outST is declared outside the Try so that the Finally block can reach it. If the
        ' encoding lookup or the file creation throws, it is still Nothing, and the Finally block
        ' checks for that before calling Close.
        Dim outST As System.IO.StreamWriter = Nothing
        ' The Try covers the encoding lookup, file creation, the query and the formatting of every
        ' row. The query text built above lies outside it.
        Try
            ' Code page 932 is Shift-JIS, the encoding of the whole output file.
            Dim outEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Resetting here means the Finally block adds only this call's records to JISCNT,
            ' whatever value an earlier call left in OUTCNT.
            OUTCNT = 0
            ' Append is False, so an existing file at gPATH is overwritten. The file is created at
            ' this point even when the query later returns nothing.
            outST = New System.IO.StreamWriter(gPATH, False, outEnc)

            '********* １レコード目 *********

            ' OUTCNT is cleared before the file is opened. A query that throws therefore reaches
            ' the Finally block with OUTCNT at 0, and the freshly created empty file is removed.
            DR = dbj.ExecuteSql2(mySql)

            ' With no rows nothing is written and OUTCNT stays 0, so the Finally block deletes the
            ' empty file.
            If DR.HasRows = True Then
                ' Each row read becomes exactly one four-line record.
                Do Until DR.Read = False

                    Dim H As Date = DR.Item("tb1_NENDO")

                    '=================================================
                    '自治体コード 変換対応 2007/08/03
                    Dim ihoiho As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))
                    ' An old code of "0" counts as no old code, so the stored HCD is written
                    ' instead.
                    If ihoiho = "0" Then ihoiho = ""

                    ' NEW_HCD is used only for the insurer number written into the file. The
                    ' query, the old-code lookup and the DIV lookup all keep using the stored HCD.
                    Dim NEW_HCD As String = If(ihoiho = "", DR.Item("tb1_HCD"), ihoiho)
                    '=================================================

                    wstr = ""
                    ' These are the last two digits of the year of NENDO; the value has to parse
                    ' as a date or the record fails.
                    wstr = wstr & System.DateTime.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    ' The value is zero-padded to two digits, e.g. 5 gives "05", and Val gives 0
                    ' for non-numeric text. A value of 100 or more prints three digits and shifts
                    ' the rest of the line.
                    wstr = wstr & Val(DR.Item("tb1_TCD")).ToString("00")
                    ' The value is zero-padded to three digits, e.g. 5 gives "005". A value of
                    ' 1000 or more prints four digits and shifts the rest of the line.
                    wstr = wstr & Val(NEW_HCD).ToString("000")
                    ' The line number 01 to 04 fills columns 8 and 9, after two year digits, two
                    ' prefecture digits and three insurer digits. All four lines of a record
                    ' therefore share their first seven columns and first differ at column 8.
                    wstr = wstr & "01"

                    'ファイル作成年月日
                    wstr = wstr & System.DateTime.Today.ToString("yyMMdd")

                    ' DIV is written as a single digit, and Val turns non-numeric text into 0. A
                    ' value of 10 or more prints two digits and shifts the line. The run date just
                    ' above is read from the clock again for each line, so a run crossing midnight
                    ' can stamp the lines of one record with different dates.
                    wstr = wstr & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    ' The header so far takes 2 + 2 + 3 + 2 + 6 + 1 = 16 columns when every part
                    ' keeps its width. The 84 spaces bring it to 100, so group 01 begins at column
                    ' 101.
                    wstr = wstr & Space(84)

                    ' This is a text field 16 wide, measured by LenB. A shorter value is padded
                    ' with spaces on the right, e.g. LenB 3 gets 13 spaces. A value at or above 16
                    ' is written whole and never cut, so anything longer pushes the rest of the
                    ' line right. Positions 0, 2 and 3 of every group use width 16; position 5
                    ' uses 40.
                    If LenB(DR.Item("tb1_J001001")) >= 16 Then
                        ' Because the test is >= and not >, a value exactly 16 wide takes this
                        ' branch. The output is the same as the padding branch would give with
                        ' Space(0), so the boundary case needs no special handling.
                        wstr = wstr & DR.Item("tb1_J001001")
                    Else
                        wstr = wstr & DR.Item("tb1_J001001") & Space(16 - LenB(DR.Item("tb1_J001001")))
                    End If
                    ' This is a signed 13-column number. The first column is "0" for zero or
                    ' positive values and "-" for negative ones. Then comes the absolute value,
                    ' rounded to a whole number and zero-padded to 12 digits, e.g. 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". A magnitude of 10^12 or
                    ' more prints extra digits and shifts every later column. The sign comes from
                    ' the raw value, so -0.4 prints "-000000000000".
                    If DR.Item("tb1_J001101") >= 0 Then
                        ' Position 1 of group 01 covers columns 117 to 129. A non-integer value is
                        ' rounded to a whole number, so 1234.6 becomes 1235 and is written as
                        ' 0000000001235.
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001101"))).ToString("000000000000")
                    Else
                        ' Math.Abs removes the sign from the parsed value, so the minus appears
                        ' only once, in the leading column. For example, -98765 becomes
                        ' -000000098765, which is still 13 columns wide.
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001101"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001201")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001201")
                    Else
                        wstr = wstr & DR.Item("tb1_J001201") & Space(16 - LenB(DR.Item("tb1_J001201")))
                    End If
                    ' Position 3, at columns 146 to 161, uses the same padding rule and the same
                    ' width as positions 0 and 2.
                    If LenB(DR.Item("tb1_J001301")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001301")
                    Else
                        wstr = wstr & DR.Item("tb1_J001301") & Space(16 - LenB(DR.Item("tb1_J001301")))
                    End If
                    ' Position 4 is a plain signed 13-column number at columns 162 to 174. It is
                    ' not scaled.
                    If DR.Item("tb1_J001401") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001401"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001401"))).ToString("000000000000")
                    End If
                    ' Position 5 is the only 40-wide text field of a group. It follows the same
                    ' rule: pad on the right, and never cut when LenB is at or above 40.
                    If LenB(DR.Item("tb1_J001501")) >= 40 Then
                        ' A value whose LenB is exactly 40 takes this branch and comes out the
                        ' same as padding with zero spaces. Anything wider moves every later field
                        ' of the line to the right.
                        wstr = wstr & DR.Item("tb1_J001501")
                    Else
                        wstr = wstr & DR.Item("tb1_J001501") & Space(40 - LenB(DR.Item("tb1_J001501")))
                    End If
                    If DR.Item("tb1_J001601") >= 0 Then
                        ' Positions 6 and 7 of each group carry eight implied decimal places,
                        ' because the value is multiplied by 100000000 before formatting. For
                        ' example, 1.5 becomes 150000000 and prints as "0000150000000", and
                        ' 0.12345678 prints as "0000012345678". Any digits past the eighth decimal
                        ' are rounded away. The raw magnitude must stay below 10000 for the scaled
                        ' value to fit in 12 digits.
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001601") * 100000000)).ToString("000000000000")
                    Else
                        ' A negative value is scaled before its sign is dropped. For example,
                        ' -0.25 becomes -25000000, and "-" followed by 000025000000 gives
                        ' -000025000000.
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001601") * 100000000)).ToString("000000000000")
                    End If
                    ' Position 7 of group 01 covers columns 228 to 240. It is scaled exactly as
                    ' position 6 is, so both carry eight implied decimals.
                    If DR.Item("tb1_J001701") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001701") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001701") * 100000000)).ToString("000000000000")
                    End If
                    ' Positions 8 and 9 are plain signed numbers, like positions 1 and 4, with no
                    ' scaling.
                    If DR.Item("tb1_J001801") >= 0 Then
                        ' Position 8 covers columns 241 to 253 and is written unscaled. It follows
                        ' the same rounding and sign rule as position 1.
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001801"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001801"))).ToString("000000000000")
                    End If
                    ' Position 9 closes group 01 at column 266, and the first field of group 02
                    ' starts at column 267.
                    If DR.Item("tb1_J001901") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001901"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001901"))).ToString("000000000000")
                    End If
                    ' Group 02 begins here, and the ten-field pattern repeats. Each group takes 16
                    ' + 13 + 16 + 16 + 13 + 40 + 13 + 13 + 13 + 13 = 166 columns, so five groups
                    ' take 830.
                    If LenB(DR.Item("tb1_J001002")) >= 16 Then
                        ' Group 02 starts at column 267, so each of its fields sits 166 columns to
                        ' the right of the same position in group 01. Position 0 covers 267 to
                        ' 282.
                        wstr = wstr & DR.Item("tb1_J001002")
                    Else
                        wstr = wstr & DR.Item("tb1_J001002") & Space(16 - LenB(DR.Item("tb1_J001002")))
                    End If
                    If DR.Item("tb1_J001102") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001102"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001102"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001202")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001202")
                    Else
                        wstr = wstr & DR.Item("tb1_J001202") & Space(16 - LenB(DR.Item("tb1_J001202")))
                    End If
                    If LenB(DR.Item("tb1_J001302")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001302")
                    Else
                        wstr = wstr & DR.Item("tb1_J001302") & Space(16 - LenB(DR.Item("tb1_J001302")))
                    End If
                    If DR.Item("tb1_J001402") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001402"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001402"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001502")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001502")
                    Else
                        wstr = wstr & DR.Item("tb1_J001502") & Space(40 - LenB(DR.Item("tb1_J001502")))
                    End If
                    ' Group 02 position 6 covers columns 381 to 393. Like every position 6 and 7,
                    ' it is multiplied by 100000000 before it is rounded.
                    If DR.Item("tb1_J001602") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001602") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001602") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001702") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001702") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001702") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001802") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001802"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001802"))).ToString("000000000000")
                    End If
                    ' Group 02 position 9 ends at column 432, which is where group 03 takes over.
                    If DR.Item("tb1_J001902") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001902"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001902"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001003")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001003")
                    Else
                        wstr = wstr & DR.Item("tb1_J001003") & Space(16 - LenB(DR.Item("tb1_J001003")))
                    End If
                    If DR.Item("tb1_J001103") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001103"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001103"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001203")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001203")
                    Else
                        wstr = wstr & DR.Item("tb1_J001203") & Space(16 - LenB(DR.Item("tb1_J001203")))
                    End If
                    If LenB(DR.Item("tb1_J001303")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001303")
                    Else
                        wstr = wstr & DR.Item("tb1_J001303") & Space(16 - LenB(DR.Item("tb1_J001303")))
                    End If
                    If DR.Item("tb1_J001403") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001403"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001403"))).ToString("000000000000")
                    End If
                    ' Group 03 position 5 covers columns 507 to 546. A value that overflows its
                    ' width here pushes positions 6 to 9 and the whole of groups 04 and 05 to the
                    ' right.
                    If LenB(DR.Item("tb1_J001503")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001503")
                    Else
                        wstr = wstr & DR.Item("tb1_J001503") & Space(40 - LenB(DR.Item("tb1_J001503")))
                    End If
                    ' Group 03 position 6 covers columns 547 to 559, scaled to eight implied
                    ' decimals.
                    If DR.Item("tb1_J001603") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001603") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001603") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001703") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001703") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001703") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001803") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001803"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001803"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001903") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001903"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001903"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001004")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001004")
                    Else
                        wstr = wstr & DR.Item("tb1_J001004") & Space(16 - LenB(DR.Item("tb1_J001004")))
                    End If
                    If DR.Item("tb1_J001104") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001104"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001104"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001204")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001204")
                    Else
                        wstr = wstr & DR.Item("tb1_J001204") & Space(16 - LenB(DR.Item("tb1_J001204")))
                    End If
                    If LenB(DR.Item("tb1_J001304")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001304")
                    Else
                        wstr = wstr & DR.Item("tb1_J001304") & Space(16 - LenB(DR.Item("tb1_J001304")))
                    End If
                    If DR.Item("tb1_J001404") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001404"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001404"))).ToString("000000000000")
                    End If
                    ' Group 04 position 5 covers columns 673 to 712.
                    If LenB(DR.Item("tb1_J001504")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001504")
                    Else
                        wstr = wstr & DR.Item("tb1_J001504") & Space(40 - LenB(DR.Item("tb1_J001504")))
                    End If
                    ' Group 04 position 6 covers columns 713 to 725. For example, 0.12 is scaled
                    ' to 12000000 and written as 0000012000000.
                    If DR.Item("tb1_J001604") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001604") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001604") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001704") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001704") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001704") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001804") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001804"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001804"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001904") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001904"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001904"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001005")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001005")
                    Else
                        wstr = wstr & DR.Item("tb1_J001005") & Space(16 - LenB(DR.Item("tb1_J001005")))
                    End If
                    If DR.Item("tb1_J001105") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001105"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001105"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001205")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001205")
                    Else
                        wstr = wstr & DR.Item("tb1_J001205") & Space(16 - LenB(DR.Item("tb1_J001205")))
                    End If
                    If LenB(DR.Item("tb1_J001305")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001305")
                    Else
                        wstr = wstr & DR.Item("tb1_J001305") & Space(16 - LenB(DR.Item("tb1_J001305")))
                    End If
                    If DR.Item("tb1_J001405") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001405"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001405"))).ToString("000000000000")
                    End If
                    ' Group 05 position 5 covers columns 839 to 878. Its position 6 follows at 879
                    ' to 891.
                    If LenB(DR.Item("tb1_J001505")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001505")
                    Else
                        wstr = wstr & DR.Item("tb1_J001505") & Space(40 - LenB(DR.Item("tb1_J001505")))
                    End If
                    If DR.Item("tb1_J001605") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001605") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001605") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001705") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001705") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001705") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001805") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001805"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001805"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001905") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001905"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001905"))).ToString("000000000000")
                    End If
                    ' After the header and five groups, the line has 100 + 830 = 930 columns.
                    ' These 94 spaces bring it to 1024, the same as each of the other three lines.
                    wstr = wstr & Space(94)
                    ' vbNewLine is CR LF, so each line takes 1026 characters in the file and a
                    ' record takes 4104.
                    wstr = wstr & vbNewLine

                    wstr = wstr & System.DateTime.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    wstr = wstr & Val(DR.Item("tb1_TCD")).ToString("00")
                    ' NEW_HCD is worked out once per row and reused on all four lines, so the
                    ' lines of one record always carry the same insurer number.
                    wstr = wstr & Val(NEW_HCD).ToString("000")
                    ' 02 marks the line that holds groups 06 to 10.
                    wstr = wstr & "02"

                    'ファイル作成年月日
                    wstr = wstr & System.DateTime.Today.ToString("yyMMdd")
                    ' DIV is read again with the same stored HCD and TCD. Each record therefore
                    ' makes four DIV lookups and one OLDHCD lookup on top of the main query.
                    wstr = wstr & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    wstr = wstr & Space(84)

                    If LenB(DR.Item("tb1_J001006")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001006")
                    Else
                        wstr = wstr & DR.Item("tb1_J001006") & Space(16 - LenB(DR.Item("tb1_J001006")))
                    End If
                    If DR.Item("tb1_J001106") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001106"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001106"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001206")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001206")
                    Else
                        wstr = wstr & DR.Item("tb1_J001206") & Space(16 - LenB(DR.Item("tb1_J001206")))
                    End If
                    If LenB(DR.Item("tb1_J001306")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001306")
                    Else
                        wstr = wstr & DR.Item("tb1_J001306") & Space(16 - LenB(DR.Item("tb1_J001306")))
                    End If
                    If DR.Item("tb1_J001406") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001406"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001406"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001506")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001506")
                    Else
                        wstr = wstr & DR.Item("tb1_J001506") & Space(40 - LenB(DR.Item("tb1_J001506")))
                    End If
                    If DR.Item("tb1_J001606") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001606") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001606") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001706") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001706") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001706") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001806") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001806"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001806"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001906") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001906"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001906"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001007")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001007")
                    Else
                        wstr = wstr & DR.Item("tb1_J001007") & Space(16 - LenB(DR.Item("tb1_J001007")))
                    End If
                    If DR.Item("tb1_J001107") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001107"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001107"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001207")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001207")
                    Else
                        wstr = wstr & DR.Item("tb1_J001207") & Space(16 - LenB(DR.Item("tb1_J001207")))
                    End If
                    If LenB(DR.Item("tb1_J001307")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001307")
                    Else
                        wstr = wstr & DR.Item("tb1_J001307") & Space(16 - LenB(DR.Item("tb1_J001307")))
                    End If
                    If DR.Item("tb1_J001407") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001407"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001407"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001507")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001507")
                    Else
                        wstr = wstr & DR.Item("tb1_J001507") & Space(40 - LenB(DR.Item("tb1_J001507")))
                    End If
                    If DR.Item("tb1_J001607") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001607") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001607") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001707") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001707") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001707") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001807") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001807"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001807"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001907") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001907"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001907"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001008")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001008")
                    Else
                        wstr = wstr & DR.Item("tb1_J001008") & Space(16 - LenB(DR.Item("tb1_J001008")))
                    End If
                    If DR.Item("tb1_J001108") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001108"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001108"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001208")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001208")
                    Else
                        wstr = wstr & DR.Item("tb1_J001208") & Space(16 - LenB(DR.Item("tb1_J001208")))
                    End If
                    If LenB(DR.Item("tb1_J001308")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001308")
                    Else
                        wstr = wstr & DR.Item("tb1_J001308") & Space(16 - LenB(DR.Item("tb1_J001308")))
                    End If
                    If DR.Item("tb1_J001408") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001408"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001408"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001508")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001508")
                    Else
                        wstr = wstr & DR.Item("tb1_J001508") & Space(40 - LenB(DR.Item("tb1_J001508")))
                    End If
                    If DR.Item("tb1_J001608") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001608") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001608") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001708") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001708") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001708") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001808") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001808"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001808"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001908") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001908"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001908"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001009")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001009")
                    Else
                        wstr = wstr & DR.Item("tb1_J001009") & Space(16 - LenB(DR.Item("tb1_J001009")))
                    End If
                    If DR.Item("tb1_J001109") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001109"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001109"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001209")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001209")
                    Else
                        wstr = wstr & DR.Item("tb1_J001209") & Space(16 - LenB(DR.Item("tb1_J001209")))
                    End If
                    If LenB(DR.Item("tb1_J001309")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001309")
                    Else
                        wstr = wstr & DR.Item("tb1_J001309") & Space(16 - LenB(DR.Item("tb1_J001309")))
                    End If
                    If DR.Item("tb1_J001409") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001409"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001409"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001509")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001509")
                    Else
                        wstr = wstr & DR.Item("tb1_J001509") & Space(40 - LenB(DR.Item("tb1_J001509")))
                    End If
                    If DR.Item("tb1_J001609") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001609") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001609") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001709") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001709") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001709") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001809") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001809"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001809"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001909") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001909"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001909"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001010")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001010")
                    Else
                        wstr = wstr & DR.Item("tb1_J001010") & Space(16 - LenB(DR.Item("tb1_J001010")))
                    End If
                    If DR.Item("tb1_J001110") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001110"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001110"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001210")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001210")
                    Else
                        wstr = wstr & DR.Item("tb1_J001210") & Space(16 - LenB(DR.Item("tb1_J001210")))
                    End If
                    If LenB(DR.Item("tb1_J001310")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001310")
                    Else
                        wstr = wstr & DR.Item("tb1_J001310") & Space(16 - LenB(DR.Item("tb1_J001310")))
                    End If
                    If DR.Item("tb1_J001410") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001410"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001410"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001510")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001510")
                    Else
                        wstr = wstr & DR.Item("tb1_J001510") & Space(40 - LenB(DR.Item("tb1_J001510")))
                    End If
                    If DR.Item("tb1_J001610") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001610") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001610") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001710") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001710") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001710") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001810") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001810"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001810"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001910") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001910"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001910"))).ToString("000000000000")
                    End If
                    wstr = wstr & Space(94)
                    wstr = wstr & vbNewLine

                    ' The third line starts with the same year, prefecture and insurer digits as
                    ' the first two lines.
                    wstr = wstr & System.DateTime.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    wstr = wstr & Val(DR.Item("tb1_TCD")).ToString("00")
                    wstr = wstr & Val(NEW_HCD).ToString("000")
                    ' 03 marks the line that holds groups 11 to 15.
                    wstr = wstr & "03"

                    'ファイル作成年月日
                    wstr = wstr & System.DateTime.Today.ToString("yyMMdd")
                    ' This is the third DIV lookup for the record, with the stored codes, not
                    ' NEW_HCD.
                    wstr = wstr & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    wstr = wstr & Space(84)

                    If LenB(DR.Item("tb1_J001011")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001011")
                    Else
                        wstr = wstr & DR.Item("tb1_J001011") & Space(16 - LenB(DR.Item("tb1_J001011")))
                    End If
                    If DR.Item("tb1_J001111") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001111"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001111"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001211")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001211")
                    Else
                        wstr = wstr & DR.Item("tb1_J001211") & Space(16 - LenB(DR.Item("tb1_J001211")))
                    End If
                    If LenB(DR.Item("tb1_J001311")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001311")
                    Else
                        wstr = wstr & DR.Item("tb1_J001311") & Space(16 - LenB(DR.Item("tb1_J001311")))
                    End If
                    If DR.Item("tb1_J001411") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001411"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001411"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001511")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001511")
                    Else
                        wstr = wstr & DR.Item("tb1_J001511") & Space(40 - LenB(DR.Item("tb1_J001511")))
                    End If
                    If DR.Item("tb1_J001611") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001611") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001611") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001711") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001711") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001711") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001811") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001811"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001811"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001911") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001911"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001911"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001012")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001012")
                    Else
                        wstr = wstr & DR.Item("tb1_J001012") & Space(16 - LenB(DR.Item("tb1_J001012")))
                    End If
                    If DR.Item("tb1_J001112") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001112"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001112"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001212")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001212")
                    Else
                        wstr = wstr & DR.Item("tb1_J001212") & Space(16 - LenB(DR.Item("tb1_J001212")))
                    End If
                    If LenB(DR.Item("tb1_J001312")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001312")
                    Else
                        wstr = wstr & DR.Item("tb1_J001312") & Space(16 - LenB(DR.Item("tb1_J001312")))
                    End If
                    If DR.Item("tb1_J001412") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001412"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001412"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001512")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001512")
                    Else
                        wstr = wstr & DR.Item("tb1_J001512") & Space(40 - LenB(DR.Item("tb1_J001512")))
                    End If
                    If DR.Item("tb1_J001612") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001612") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001612") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001712") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001712") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001712") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001812") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001812"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001812"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001912") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001912"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001912"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001013")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001013")
                    Else
                        wstr = wstr & DR.Item("tb1_J001013") & Space(16 - LenB(DR.Item("tb1_J001013")))
                    End If
                    If DR.Item("tb1_J001113") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001113"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001113"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001213")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001213")
                    Else
                        wstr = wstr & DR.Item("tb1_J001213") & Space(16 - LenB(DR.Item("tb1_J001213")))
                    End If
                    If LenB(DR.Item("tb1_J001313")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001313")
                    Else
                        wstr = wstr & DR.Item("tb1_J001313") & Space(16 - LenB(DR.Item("tb1_J001313")))
                    End If
                    If DR.Item("tb1_J001413") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001413"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001413"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001513")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001513")
                    Else
                        wstr = wstr & DR.Item("tb1_J001513") & Space(40 - LenB(DR.Item("tb1_J001513")))
                    End If
                    If DR.Item("tb1_J001613") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001613") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001613") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001713") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001713") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001713") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001813") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001813"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001813"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001913") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001913"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001913"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001014")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001014")
                    Else
                        wstr = wstr & DR.Item("tb1_J001014") & Space(16 - LenB(DR.Item("tb1_J001014")))
                    End If
                    If DR.Item("tb1_J001114") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001114"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001114"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001214")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001214")
                    Else
                        wstr = wstr & DR.Item("tb1_J001214") & Space(16 - LenB(DR.Item("tb1_J001214")))
                    End If
                    If LenB(DR.Item("tb1_J001314")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001314")
                    Else
                        wstr = wstr & DR.Item("tb1_J001314") & Space(16 - LenB(DR.Item("tb1_J001314")))
                    End If
                    If DR.Item("tb1_J001414") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001414"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001414"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001514")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001514")
                    Else
                        wstr = wstr & DR.Item("tb1_J001514") & Space(40 - LenB(DR.Item("tb1_J001514")))
                    End If
                    If DR.Item("tb1_J001614") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001614") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001614") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001714") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001714") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001714") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001814") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001814"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001814"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001914") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001914"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001914"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001015")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001015")
                    Else
                        wstr = wstr & DR.Item("tb1_J001015") & Space(16 - LenB(DR.Item("tb1_J001015")))
                    End If
                    If DR.Item("tb1_J001115") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001115"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001115"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001215")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001215")
                    Else
                        wstr = wstr & DR.Item("tb1_J001215") & Space(16 - LenB(DR.Item("tb1_J001215")))
                    End If
                    If LenB(DR.Item("tb1_J001315")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001315")
                    Else
                        wstr = wstr & DR.Item("tb1_J001315") & Space(16 - LenB(DR.Item("tb1_J001315")))
                    End If
                    If DR.Item("tb1_J001415") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001415"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001415"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001515")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001515")
                    Else
                        wstr = wstr & DR.Item("tb1_J001515") & Space(40 - LenB(DR.Item("tb1_J001515")))
                    End If
                    If DR.Item("tb1_J001615") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001615") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001615") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001715") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001715") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001715") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001815") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001815"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001815"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001915") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001915"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001915"))).ToString("000000000000")
                    End If
                    wstr = wstr & Space(94)
                    wstr = wstr & vbNewLine

                    ' The fourth line starts with the same header fields again, and only its line
                    ' number differs.
                    wstr = wstr & System.DateTime.Parse(DR.Item("tb1_NENDO")).ToString("yy")
                    wstr = wstr & Val(DR.Item("tb1_TCD")).ToString("00")
                    wstr = wstr & Val(NEW_HCD).ToString("000")
                    ' 04 marks the line that holds groups 16 to 20 and the five J02 numbers.
                    wstr = wstr & "04"

                    'ファイル作成年月日
                    wstr = wstr & System.DateTime.Today.ToString("yyMMdd")
                    ' This is the fourth and last DIV lookup for the record.
                    wstr = wstr & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR.Item("tb1_HCD") & " and TCD=" & DR.Item("tb1_TCD"))).ToString("0")
                    wstr = wstr & Space(84)

                    If LenB(DR.Item("tb1_J001016")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001016")
                    Else
                        wstr = wstr & DR.Item("tb1_J001016") & Space(16 - LenB(DR.Item("tb1_J001016")))
                    End If
                    If DR.Item("tb1_J001116") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001116"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001116"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001216")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001216")
                    Else
                        wstr = wstr & DR.Item("tb1_J001216") & Space(16 - LenB(DR.Item("tb1_J001216")))
                    End If
                    If LenB(DR.Item("tb1_J001316")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001316")
                    Else
                        wstr = wstr & DR.Item("tb1_J001316") & Space(16 - LenB(DR.Item("tb1_J001316")))
                    End If
                    If DR.Item("tb1_J001416") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001416"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001416"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001516")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001516")
                    Else
                        wstr = wstr & DR.Item("tb1_J001516") & Space(40 - LenB(DR.Item("tb1_J001516")))
                    End If
                    If DR.Item("tb1_J001616") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001616") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001616") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001716") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001716") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001716") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001816") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001816"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001816"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001916") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001916"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001916"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001017")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001017")
                    Else
                        wstr = wstr & DR.Item("tb1_J001017") & Space(16 - LenB(DR.Item("tb1_J001017")))
                    End If
                    If DR.Item("tb1_J001117") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001117"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001117"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001217")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001217")
                    Else
                        wstr = wstr & DR.Item("tb1_J001217") & Space(16 - LenB(DR.Item("tb1_J001217")))
                    End If
                    If LenB(DR.Item("tb1_J001317")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001317")
                    Else
                        wstr = wstr & DR.Item("tb1_J001317") & Space(16 - LenB(DR.Item("tb1_J001317")))
                    End If
                    If DR.Item("tb1_J001417") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001417"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001417"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001517")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001517")
                    Else
                        wstr = wstr & DR.Item("tb1_J001517") & Space(40 - LenB(DR.Item("tb1_J001517")))
                    End If
                    If DR.Item("tb1_J001617") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001617") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001617") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001717") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001717") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001717") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001817") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001817"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001817"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001917") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001917"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001917"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001018")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001018")
                    Else
                        wstr = wstr & DR.Item("tb1_J001018") & Space(16 - LenB(DR.Item("tb1_J001018")))
                    End If
                    If DR.Item("tb1_J001118") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001118"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001118"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001218")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001218")
                    Else
                        wstr = wstr & DR.Item("tb1_J001218") & Space(16 - LenB(DR.Item("tb1_J001218")))
                    End If
                    If LenB(DR.Item("tb1_J001318")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001318")
                    Else
                        wstr = wstr & DR.Item("tb1_J001318") & Space(16 - LenB(DR.Item("tb1_J001318")))
                    End If
                    If DR.Item("tb1_J001418") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001418"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001418"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001518")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001518")
                    Else
                        wstr = wstr & DR.Item("tb1_J001518") & Space(40 - LenB(DR.Item("tb1_J001518")))
                    End If
                    If DR.Item("tb1_J001618") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001618") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001618") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001718") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001718") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001718") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001818") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001818"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001818"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001918") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001918"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001918"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001019")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001019")
                    Else
                        wstr = wstr & DR.Item("tb1_J001019") & Space(16 - LenB(DR.Item("tb1_J001019")))
                    End If
                    If DR.Item("tb1_J001119") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001119"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001119"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001219")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001219")
                    Else
                        wstr = wstr & DR.Item("tb1_J001219") & Space(16 - LenB(DR.Item("tb1_J001219")))
                    End If
                    If LenB(DR.Item("tb1_J001319")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001319")
                    Else
                        wstr = wstr & DR.Item("tb1_J001319") & Space(16 - LenB(DR.Item("tb1_J001319")))
                    End If
                    If DR.Item("tb1_J001419") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001419"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001419"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001519")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001519")
                    Else
                        wstr = wstr & DR.Item("tb1_J001519") & Space(40 - LenB(DR.Item("tb1_J001519")))
                    End If
                    If DR.Item("tb1_J001619") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001619") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001619") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001719") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001719") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001719") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001819") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001819"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001819"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001919") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001919"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001919"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001020")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001020")
                    Else
                        wstr = wstr & DR.Item("tb1_J001020") & Space(16 - LenB(DR.Item("tb1_J001020")))
                    End If
                    If DR.Item("tb1_J001120") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001120"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001120"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001220")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001220")
                    Else
                        wstr = wstr & DR.Item("tb1_J001220") & Space(16 - LenB(DR.Item("tb1_J001220")))
                    End If
                    If LenB(DR.Item("tb1_J001320")) >= 16 Then
                        wstr = wstr & DR.Item("tb1_J001320")
                    Else
                        wstr = wstr & DR.Item("tb1_J001320") & Space(16 - LenB(DR.Item("tb1_J001320")))
                    End If
                    If DR.Item("tb1_J001420") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001420"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001420"))).ToString("000000000000")
                    End If
                    If LenB(DR.Item("tb1_J001520")) >= 40 Then
                        wstr = wstr & DR.Item("tb1_J001520")
                    Else
                        wstr = wstr & DR.Item("tb1_J001520") & Space(40 - LenB(DR.Item("tb1_J001520")))
                    End If
                    If DR.Item("tb1_J001620") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001620") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001620") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001720") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001720") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001720") * 100000000)).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001820") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001820"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001820"))).ToString("000000000000")
                    End If
                    If DR.Item("tb1_J001920") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001920"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J001920"))).ToString("000000000000")
                    End If
                    ' J0210 and J0211 follow group 20 as plain signed 13-column numbers, with no
                    ' scaling.
                    If DR.Item("tb1_J0210") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0210"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0210"))).ToString("000000000000")
                    End If
                    ' J0211 covers columns 944 to 956.
                    If DR.Item("tb1_J0211") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0211"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0211"))).ToString("000000000000")
                    End If
                    ' J0217 carries eight implied decimals in the same way as positions 6 and 7;
                    ' J0219 after it is written unscaled.
                    If DR.Item("tb1_J0217") >= 0 Then
                        ' J0217 covers columns 957 to 969. For example, 0.5 becomes 50000000 and
                        ' is written as 0000050000000.
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0217") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0217") * 100000000)).ToString("000000000000")
                    End If
                    ' J0219 covers columns 970 to 982. It is rounded to a whole number without
                    ' scaling, so 7.4 is written as 0000000000007.
                    If DR.Item("tb1_J0219") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0219"))).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0219"))).ToString("000000000000")
                    End If
                    ' J0220 covers columns 983 to 995 and is scaled by 100000000 in the same way
                    ' as J0217.
                    If DR.Item("tb1_J0220") >= 0 Then
                        wstr = wstr & "0" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0220") * 100000000)).ToString("000000000000")
                    Else
                        wstr = wstr & "-" & Math.Abs(Decimal.Parse(DR.Item("tb1_J0220") * 100000000)).ToString("000000000000")
                    End If
                    wstr = wstr & Space(29)
                    ' The last line of each record also ends with CR LF. The file therefore ends
                    ' with a line break, and records follow one another with no separator line.
                    wstr = wstr & vbNewLine

                    ' All four lines of a record are built in wstr and written in one call. A
                    ' record that throws partway through formatting therefore adds no lines at
                    ' all, and the file only ever holds whole four-line records.
                    outST.Write(wstr)
                    ' OUTCNT counts records, not lines: three records give 12 lines and add 3 to
                    ' JISCNT.
                    OUTCNT = OUTCNT + 1

                Loop

            End If

            ' The writer is closed here on success; the Finally block also closes it before it
            ' deletes gPATH in the zero-record case, since the writer holds the file open until Close.
            outST.Close()

        Catch ex As Exception
            ' Every failure inside the Try is rethrown with "DJOY0400 " before the message and the
            ' original as the inner exception. The Finally block runs before the caller sees it.
            Throw New Exception("DJOY0400 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure alike. When no record was written, the file is
            ' removed, including the empty file the StreamWriter created when the query returned
            ' no rows. Otherwise OUTCNT is added to JISCNT, so a run that fails after some records
            ' still keeps those records in the file and still counts them in the total. When
            ' OUTCNT is 0 and no file exists, the Else branch runs and adds zero.
            If Not (outST Is Nothing) Then
                ' On success the writer was already closed in the Try, and a second Close on a
                ' StreamWriter has no further effect. After a failure this is the only Close, and
                ' it flushes whatever whole records were already written before the file is kept
                ' or deleted.
                outST.Close()
            End If
            ' VB's And evaluates both sides, so File.Exists runs even when OUTCNT is not zero. In
            ' the single-line If, the Else belongs to this same If, so one call either deletes the
            ' file or adds to JISCNT and never does both. For example, OUTCNT 0 with the file
            ' present deletes it, while OUTCNT 3 keeps the file and adds 3.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then System.IO.File.Delete(gPATH) Else JISCNT = JISCNT + OUTCNT

            ' DR is still Nothing when the query itself threw before returning a reader.
            If Not (DR Is Nothing) Then
                ' The reader is released on every path, after the output file has been closed and,
                ' when empty, deleted.
                DR.Dispose()
            End If
        End Try
        ' This is reached only when nothing was thrown. Failures reach the caller as exceptions,
        ' so the function never returns False.
        DJOY0400 = True
    End Function

    ''' <summary>
    ''' This builds a SQL string literal by wrapping the value in single quotes and doubling each
    ''' quote inside, so abc'd becomes 'abc''d' and Nothing becomes ''. It is used for the two NENDO
    ''' bounds, which BETWEEN compares with both ends included.
    ''' </summary>
    Private Shared Function DJOY0400文字列(ByVal value As String) As String
        ' If(value, "") turns Nothing into an empty string before Replace runs, so Replace never
        ' sees Nothing. A value without quotes is only wrapped, so 2 becomes '2'.
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' This guards values that are spliced into the SQL without quotes. Anything that does not
    ''' parse as a 64-bit integer throws an ArgumentException carrying the value, with "DJOY0400 "
    ''' in front.
    ''' </summary>
    Private Shared Function DJOY0400数値(ByVal value As String) As String
        ' A Long holds values from -9223372036854775808 to 9223372036854775807. Text made only of
        ' digits but outside that range also fails the parse and throws.
        Dim n As Long
        ' NumberStyles.Integer accepts leading and trailing white space and a leading sign, so "
        ' 13" or "+5" pass. An empty string or Nothing fails and throws.
        If Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            ' For example, the value 13a gives the message "DJOY0400 13a". Callers therefore get
            ' an ArgumentException for a bad code and a plain Exception with the same prefix for
            ' failures inside the Try.
            Throw New ArgumentException("DJOY0400 " & value)
        End If
        ' The original text is returned, not n. Any whitespace, sign or leading zeros the parse
        ' accepted go into the SQL as given, so "013" stays "013".
        Return value
    End Function

End Class
