' Builds fixed-width output records, one for each qualifying overall row, and appends them to the
' two-dimensional array JISYFDW, whose record count is OUTCNT. A first query picks the overall
' rows (DIV 19) for a year range, a prefecture, a KBN and, when given, one insurer. For each such
' row, a second query fetches the matching six sub-item rows as one self-joined result. Those
' values go first into the flat array jisyaKmk, are then copied to named per-sub-item variables,
' and are finally formatted into fields: a header in 0 to 6, the text item J0001 padded in 47 to
' 53, and signed 13-character amounts in 77 to 132. This method only grows JISYFDW and OUTCNT and
' never resets them, so successive calls keep appending records after the ones already there.
Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every qualifying row has been written. Any failure, in either query or in
    ''' any conversion or format, leaves through the Catch block as a wrapped exception, so the
    ''' caller never receives False. The two years and gKBN enter the SQL as quoted text literals.
    ''' The prefecture and insurer numbers pass through Val and enter as bare numbers.
    ''' </summary>
    Public Function DJOY070221F05(ByVal g開始年度 As String, ByVal g終了年度 As String,
                         ByVal gKBN As String,
                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' jisyaTable1 walks the overall rows, and jisyaTable2 is reopened once for each of them to
        ' read that row's sub-items. Both start as Nothing so that the Finally block can tell
        ' whether each one was ever opened.
        Dim jisyaTable1 As OdbcDataReader = Nothing
        Dim jisyaTable2 As OdbcDataReader = Nothing

        Dim cmdText1 As String = ""
        Dim cmdText2 As String = ""

        ' Each selected column gets a tb1_ alias, and the loop reads jisyaTable1 only through
        ' these aliases. Renaming an alias here therefore means changing every jisyaTable1(...)
        ' lookup below.
        cmdText1 = "Select "
        cmdText1 = cmdText1 & " tb1.NENDO As tb1_NENDO"
        cmdText1 = cmdText1 & ", tb1.TCD As tb1_TCD"
        cmdText1 = cmdText1 & ", tb1.HCD As tb1_HCD"
        cmdText1 = cmdText1 & ", tb1.J0001 As tb1_J0001"
        cmdText1 = cmdText1 & ", tb1.J0011 As tb1_J0011"
        cmdText1 = cmdText1 & ", tb1.J0012 As tb1_J0012"
        cmdText1 = cmdText1 & ", tb1.J0013 As tb1_J0013"
        cmdText1 = cmdText1 & ", tb1.J0014 As tb1_J0014"
        cmdText1 = cmdText1 & ", tb1.J0015 As tb1_J0015"
        cmdText1 = cmdText1 & ", tb1.J0017 As tb1_J0017"
        cmdText1 = cmdText1 & ", tb1.J0018 As tb1_J0018"
        cmdText1 = cmdText1 & ", tb1.J0019 As tb1_J0019"
        cmdText1 = cmdText1 & ", tb1.NENDO  As tb1_NENDO "
        cmdText1 = cmdText1 & ", tb1.TCD  As tb1_TCD "
        cmdText1 = cmdText1 & ", tb1.HCD  As tb1_HCD "
        cmdText1 = cmdText1 & ", tb1.KBN  As tb1_KBN "
        cmdText1 = cmdText1 & " from JISY08KF721 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture, and any other value
        ' narrows the query to one insurer. Apart from that HCD condition, both branches carry the
        ' same filters, so a change to any shared condition has to be made in both strings.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years and KBN are quoted with every quote doubled, so a'b is sent as 'a''b' and
            ' the literal stays closed. Val turns the prefecture text into a number: "13" gives
            ' 13, "" gives 0 and "12a" gives 12. A row also needs an insurer master entry for its
            ' HCD and TCD and a report master J_FPD equal to 1, and its HCD must be outside 901 to
            ' 914.
            cmdText1 = cmdText1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                       " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                       " and   tb1.DIV=19" &
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                       " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                       " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                       " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the branch above, plus the insurer number. Because it goes through
            ' Val, an insurer number of "007" is sent as 7.
            cmdText1 = cmdText1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                       " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
                       " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " &
                       " and   tb1.DIV=19" &
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                       " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                       " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                       " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' This False is replaced by True at the end whenever the Try block completes. On failure
        ' the Catch block rethrows, so the False is never handed back.
        DJOY070221F05 = False
        Try
            ' The query runs once. Each row it returns adds exactly one record to JISYFDW. When it
            ' returns no rows, nothing is appended and the method still returns True.
            jisyaTable1 = dbj.ExecuteSql2(cmdText1)
            If jisyaTable1.HasRows Then
                Do Until Not jisyaTable1.Read
                    ' NENDO is read as a Date only so that it can be rebuilt as a literal for the
                    ' second query. In the format yyyy/MM/dd, four-digit year, two-digit month and
                    ' two-digit day are joined by the slash, which a .NET custom format replaces
                    ' with the current culture's date separator.
                    Dim dtNENDO As Date = jisyaTable1("tb1_NENDO")

                    ' cmdText2 is rebuilt from empty on every pass because it embeds the current
                    ' outer row's keys.
                    cmdText2 = ""
                    ' Each of the aliases t1 to t6 contributes nine columns, renamed with its
                    ' alias prefix. The result is therefore one wide row of 54 columns holding all
                    ' six sub-items side by side.
                    cmdText2 = cmdText2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table is joined to itself six times. The WHERE clause below ties
                    ' all six copies to one NENDO, TCD, HCD and KBN and gives each copy a
                    ' different DIV.
                    cmdText2 = cmdText2 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"

                    ' Only t1 is matched against the outer row's keys directly; t2 to t6 follow
                    ' through their equalities with t1. TCD and HCD are pasted in exactly as the
                    ' reader returns them, without quotes.
                    cmdText2 = cmdText2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" &
                                          " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" &
                                          " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" &
                                          " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" &
                                          " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" &
                                          " AND  t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jisyaTable1("tb1_TCD") &
                                          " AND t1.HCD=" & jisyaTable1("tb1_HCD") & " AND t1.KBN   = '" & jisyaTable1("tb1_KBN") & "'"
                    ' Sub-item k of the programme is stored as its own row with DIV 19+k, so t1
                    ' through t6 read DIV 20 through 25, while the overall row read by the first
                    ' query has DIV 19. The six self-joins are inner joins, so if any one of the
                    ' six sub-item rows is missing for this year, insurer and KBN, no row comes
                    ' back and every slot of jisyaKmk keeps its start value ("0" for the amounts).
                    cmdText2 = cmdText2 & " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"
                    ' Any reader left over from the previous outer row is disposed before the next
                    ' one is opened, so at most one inner reader is alive at a time. The last one
                    ' is closed in the Finally block.
                    If jisyaTable2 IsNot Nothing Then jisyaTable2.Dispose()
                    jisyaTable2 = dbj.ExecuteSql2(cmdText2)
                    ' jisyaKmk(54) has 55 slots, 0 to 54, and a fresh array is made for every
                    ' outer row, so no value carries over from one row to the next. Slots come in
                    ' groups of nine per sub-item: sub-item n starts at 9*(n-1), and offsets 0 to
                    ' 8 hold J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018 and J0019. For
                    ' example, sub-item 4's J0014 is at 27+4 = 31.
                    Dim jisyaKmk(54) As String
                    ' The listed indices leave out offsets 0 and 6 of each group, so slots such as
                    ' 0, 6, 9 and 15 are not preset. The J0001 and J0017 slots therefore stay
                    ' Nothing unless the query fills them, while the other seven amounts of each
                    ' group start as "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        jisyaKmk(k) = "0"
                    Next
                    ' At most one row is read. The keys tie every alias to one year, prefecture,
                    ' insurer and KBN, and only the first row is used even if more come back.
                    If jisyaTable2.HasRows Then
                        jisyaTable2.Read()

                        '取得した実施額をセット
                        If Not IsDBNull(jisyaTable2("t1_J0001")) Then jisyaKmk(0) = jisyaTable2("t1_J0001")
                        ' A column is copied only when it is not DBNull, so a NULL in the database
                        ' leaves the slot's start value in place: "0" for most amounts and Nothing
                        ' for J0001 and J0017. Each value is converted to String as it is stored
                        ' in the array.
                        If Not IsDBNull(jisyaTable2("t1_J0011")) Then jisyaKmk(1) = jisyaTable2("t1_J0011")
                        If Not IsDBNull(jisyaTable2("t1_J0012")) Then jisyaKmk(2) = jisyaTable2("t1_J0012")
                        If Not IsDBNull(jisyaTable2("t1_J0013")) Then jisyaKmk(3) = jisyaTable2("t1_J0013")
                        If Not IsDBNull(jisyaTable2("t1_J0014")) Then jisyaKmk(4) = jisyaTable2("t1_J0014")
                        If Not IsDBNull(jisyaTable2("t1_J0015")) Then jisyaKmk(5) = jisyaTable2("t1_J0015")
                        If Not IsDBNull(jisyaTable2("t1_J0017")) Then jisyaKmk(6) = jisyaTable2("t1_J0017")
                        If Not IsDBNull(jisyaTable2("t1_J0018")) Then jisyaKmk(7) = jisyaTable2("t1_J0018")
                        If Not IsDBNull(jisyaTable2("t1_J0019")) Then jisyaKmk(8) = jisyaTable2("t1_J0019")

                        ' Sub-item 2 fills slots 9 to 17, in the same column order as t1 used for
                        ' 0 to 8.
                        If Not IsDBNull(jisyaTable2("t2_J0001")) Then jisyaKmk(9) = jisyaTable2("t2_J0001")
                        If Not IsDBNull(jisyaTable2("t2_J0011")) Then jisyaKmk(10) = jisyaTable2("t2_J0011")
                        If Not IsDBNull(jisyaTable2("t2_J0012")) Then jisyaKmk(11) = jisyaTable2("t2_J0012")
                        If Not IsDBNull(jisyaTable2("t2_J0013")) Then jisyaKmk(12) = jisyaTable2("t2_J0013")
                        If Not IsDBNull(jisyaTable2("t2_J0014")) Then jisyaKmk(13) = jisyaTable2("t2_J0014")
                        If Not IsDBNull(jisyaTable2("t2_J0015")) Then jisyaKmk(14) = jisyaTable2("t2_J0015")
                        If Not IsDBNull(jisyaTable2("t2_J0017")) Then jisyaKmk(15) = jisyaTable2("t2_J0017")
                        If Not IsDBNull(jisyaTable2("t2_J0018")) Then jisyaKmk(16) = jisyaTable2("t2_J0018")
                        If Not IsDBNull(jisyaTable2("t2_J0019")) Then jisyaKmk(17) = jisyaTable2("t2_J0019")

                        If Not IsDBNull(jisyaTable2("t3_J0001")) Then jisyaKmk(18) = jisyaTable2("t3_J0001")
                        If Not IsDBNull(jisyaTable2("t3_J0011")) Then jisyaKmk(19) = jisyaTable2("t3_J0011")
                        If Not IsDBNull(jisyaTable2("t3_J0012")) Then jisyaKmk(20) = jisyaTable2("t3_J0012")
                        If Not IsDBNull(jisyaTable2("t3_J0013")) Then jisyaKmk(21) = jisyaTable2("t3_J0013")
                        If Not IsDBNull(jisyaTable2("t3_J0014")) Then jisyaKmk(22) = jisyaTable2("t3_J0014")
                        If Not IsDBNull(jisyaTable2("t3_J0015")) Then jisyaKmk(23) = jisyaTable2("t3_J0015")
                        If Not IsDBNull(jisyaTable2("t3_J0017")) Then jisyaKmk(24) = jisyaTable2("t3_J0017")
                        If Not IsDBNull(jisyaTable2("t3_J0018")) Then jisyaKmk(25) = jisyaTable2("t3_J0018")
                        If Not IsDBNull(jisyaTable2("t3_J0019")) Then jisyaKmk(26) = jisyaTable2("t3_J0019")

                        If Not IsDBNull(jisyaTable2("t4_J0001")) Then jisyaKmk(27) = jisyaTable2("t4_J0001")
                        If Not IsDBNull(jisyaTable2("t4_J0011")) Then jisyaKmk(28) = jisyaTable2("t4_J0011")
                        If Not IsDBNull(jisyaTable2("t4_J0012")) Then jisyaKmk(29) = jisyaTable2("t4_J0012")
                        If Not IsDBNull(jisyaTable2("t4_J0013")) Then jisyaKmk(30) = jisyaTable2("t4_J0013")
                        If Not IsDBNull(jisyaTable2("t4_J0014")) Then jisyaKmk(31) = jisyaTable2("t4_J0014")
                        If Not IsDBNull(jisyaTable2("t4_J0015")) Then jisyaKmk(32) = jisyaTable2("t4_J0015")
                        If Not IsDBNull(jisyaTable2("t4_J0017")) Then jisyaKmk(33) = jisyaTable2("t4_J0017")
                        If Not IsDBNull(jisyaTable2("t4_J0018")) Then jisyaKmk(34) = jisyaTable2("t4_J0018")
                        If Not IsDBNull(jisyaTable2("t4_J0019")) Then jisyaKmk(35) = jisyaTable2("t4_J0019")

                        If Not IsDBNull(jisyaTable2("t5_J0001")) Then jisyaKmk(36) = jisyaTable2("t5_J0001")
                        If Not IsDBNull(jisyaTable2("t5_J0011")) Then jisyaKmk(37) = jisyaTable2("t5_J0011")
                        If Not IsDBNull(jisyaTable2("t5_J0012")) Then jisyaKmk(38) = jisyaTable2("t5_J0012")
                        If Not IsDBNull(jisyaTable2("t5_J0013")) Then jisyaKmk(39) = jisyaTable2("t5_J0013")
                        If Not IsDBNull(jisyaTable2("t5_J0014")) Then jisyaKmk(40) = jisyaTable2("t5_J0014")
                        If Not IsDBNull(jisyaTable2("t5_J0015")) Then jisyaKmk(41) = jisyaTable2("t5_J0015")
                        If Not IsDBNull(jisyaTable2("t5_J0017")) Then jisyaKmk(42) = jisyaTable2("t5_J0017")
                        If Not IsDBNull(jisyaTable2("t5_J0018")) Then jisyaKmk(43) = jisyaTable2("t5_J0018")
                        If Not IsDBNull(jisyaTable2("t5_J0019")) Then jisyaKmk(44) = jisyaTable2("t5_J0019")

                        ' Sub-item 6 fills slots 45 to 53, the last slots read.
                        If Not IsDBNull(jisyaTable2("t6_J0001")) Then jisyaKmk(45) = jisyaTable2("t6_J0001")
                        If Not IsDBNull(jisyaTable2("t6_J0011")) Then jisyaKmk(46) = jisyaTable2("t6_J0011")
                        If Not IsDBNull(jisyaTable2("t6_J0012")) Then jisyaKmk(47) = jisyaTable2("t6_J0012")
                        If Not IsDBNull(jisyaTable2("t6_J0013")) Then jisyaKmk(48) = jisyaTable2("t6_J0013")
                        If Not IsDBNull(jisyaTable2("t6_J0014")) Then jisyaKmk(49) = jisyaTable2("t6_J0014")
                        If Not IsDBNull(jisyaTable2("t6_J0015")) Then jisyaKmk(50) = jisyaTable2("t6_J0015")
                        If Not IsDBNull(jisyaTable2("t6_J0017")) Then jisyaKmk(51) = jisyaTable2("t6_J0017")
                        If Not IsDBNull(jisyaTable2("t6_J0018")) Then jisyaKmk(52) = jisyaTable2("t6_J0018")
                        If Not IsDBNull(jisyaTable2("t6_J0019")) Then jisyaKmk(53) = jisyaTable2("t6_J0019")

                    End If

                    ' These 54 named variables hold one value per sub-item and column. Each starts
                    ' empty and is overwritten from jisyaKmk below before it is read.
                    Dim t1_J0001_SEG1 As String = ""
                    Dim t2_J0001_SEG1 As String = ""
                    Dim t3_J0001_SEG1 As String = ""
                    Dim t4_J0001_SEG1 As String = ""
                    Dim t5_J0001_SEG1 As String = ""
                    Dim t6_J0001_SEG1 As String = ""

                    Dim t1_J0011_SEG1 As String = ""
                    Dim t2_J0011_SEG1 As String = ""
                    Dim t3_J0011_SEG1 As String = ""
                    Dim t4_J0011_SEG1 As String = ""
                    Dim t5_J0011_SEG1 As String = ""
                    Dim t6_J0011_SEG1 As String = ""

                    Dim t1_J0012_SEG1 As String = ""
                    Dim t2_J0012_SEG1 As String = ""
                    Dim t3_J0012_SEG1 As String = ""
                    Dim t4_J0012_SEG1 As String = ""
                    Dim t5_J0012_SEG1 As String = ""
                    Dim t6_J0012_SEG1 As String = ""

                    Dim t1_J0013_SEG1 As String = ""
                    Dim t2_J0013_SEG1 As String = ""
                    Dim t3_J0013_SEG1 As String = ""
                    Dim t4_J0013_SEG1 As String = ""
                    Dim t5_J0013_SEG1 As String = ""
                    Dim t6_J0013_SEG1 As String = ""

                    Dim t1_J0014_SEG1 As String = ""
                    Dim t2_J0014_SEG1 As String = ""
                    Dim t3_J0014_SEG1 As String = ""
                    Dim t4_J0014_SEG1 As String = ""
                    Dim t5_J0014_SEG1 As String = ""
                    Dim t6_J0014_SEG1 As String = ""

                    Dim t1_J0015_SEG1 As String = ""
                    Dim t2_J0015_SEG1 As String = ""
                    Dim t3_J0015_SEG1 As String = ""
                    Dim t4_J0015_SEG1 As String = ""
                    Dim t5_J0015_SEG1 As String = ""
                    Dim t6_J0015_SEG1 As String = ""

                    Dim t1_J0017_SEG1 As String = ""
                    Dim t2_J0017_SEG1 As String = ""
                    Dim t3_J0017_SEG1 As String = ""
                    Dim t4_J0017_SEG1 As String = ""
                    Dim t5_J0017_SEG1 As String = ""
                    Dim t6_J0017_SEG1 As String = ""

                    Dim t1_J0018_SEG1 As String = ""
                    Dim t2_J0018_SEG1 As String = ""
                    Dim t3_J0018_SEG1 As String = ""
                    Dim t4_J0018_SEG1 As String = ""
                    Dim t5_J0018_SEG1 As String = ""
                    Dim t6_J0018_SEG1 As String = ""

                    Dim t1_J0019_SEG1 As String = ""
                    Dim t2_J0019_SEG1 As String = ""
                    Dim t3_J0019_SEG1 As String = ""
                    Dim t4_J0019_SEG1 As String = ""
                    Dim t5_J0019_SEG1 As String = ""
                    Dim t6_J0019_SEG1 As String = ""

                    ' The copies follow index = 9*(sub-item - 1) + offset. J0001 is offset 0, so
                    ' t1 to t6 read slots 0, 9, 18, 27, 36 and 45.
                    t1_J0001_SEG1 = jisyaKmk(0)
                    t2_J0001_SEG1 = jisyaKmk(9)
                    t3_J0001_SEG1 = jisyaKmk(18)
                    t4_J0001_SEG1 = jisyaKmk(27)
                    t5_J0001_SEG1 = jisyaKmk(36)
                    t6_J0001_SEG1 = jisyaKmk(45)

                    t1_J0011_SEG1 = jisyaKmk(1)
                    t2_J0011_SEG1 = jisyaKmk(10)
                    t3_J0011_SEG1 = jisyaKmk(19)
                    t4_J0011_SEG1 = jisyaKmk(28)
                    t5_J0011_SEG1 = jisyaKmk(37)
                    t6_J0011_SEG1 = jisyaKmk(46)

                    t1_J0012_SEG1 = jisyaKmk(2)
                    t2_J0012_SEG1 = jisyaKmk(11)
                    t3_J0012_SEG1 = jisyaKmk(20)
                    t4_J0012_SEG1 = jisyaKmk(29)
                    t5_J0012_SEG1 = jisyaKmk(38)
                    t6_J0012_SEG1 = jisyaKmk(47)

                    t1_J0013_SEG1 = jisyaKmk(3)
                    t2_J0013_SEG1 = jisyaKmk(12)
                    t3_J0013_SEG1 = jisyaKmk(21)
                    t4_J0013_SEG1 = jisyaKmk(30)
                    t5_J0013_SEG1 = jisyaKmk(39)
                    t6_J0013_SEG1 = jisyaKmk(48)

                    t1_J0014_SEG1 = jisyaKmk(4)
                    t2_J0014_SEG1 = jisyaKmk(13)
                    t3_J0014_SEG1 = jisyaKmk(22)
                    t4_J0014_SEG1 = jisyaKmk(31)
                    t5_J0014_SEG1 = jisyaKmk(40)
                    t6_J0014_SEG1 = jisyaKmk(49)

                    t1_J0015_SEG1 = jisyaKmk(5)
                    t2_J0015_SEG1 = jisyaKmk(14)
                    t3_J0015_SEG1 = jisyaKmk(23)
                    t4_J0015_SEG1 = jisyaKmk(32)
                    t5_J0015_SEG1 = jisyaKmk(41)
                    t6_J0015_SEG1 = jisyaKmk(50)

                    ' J0017 is offset 6, so t1 to t6 read slots 6, 15, 24, 33, 42 and 51.
                    t1_J0017_SEG1 = jisyaKmk(6)
                    t2_J0017_SEG1 = jisyaKmk(15)
                    t3_J0017_SEG1 = jisyaKmk(24)
                    t4_J0017_SEG1 = jisyaKmk(33)
                    t5_J0017_SEG1 = jisyaKmk(42)
                    t6_J0017_SEG1 = jisyaKmk(51)

                    t1_J0018_SEG1 = jisyaKmk(7)
                    t2_J0018_SEG1 = jisyaKmk(16)
                    t3_J0018_SEG1 = jisyaKmk(25)
                    t4_J0018_SEG1 = jisyaKmk(34)
                    t5_J0018_SEG1 = jisyaKmk(43)
                    t6_J0018_SEG1 = jisyaKmk(52)

                    t1_J0019_SEG1 = jisyaKmk(8)
                    t2_J0019_SEG1 = jisyaKmk(17)
                    t3_J0019_SEG1 = jisyaKmk(26)
                    t4_J0019_SEG1 = jisyaKmk(35)
                    t5_J0019_SEG1 = jisyaKmk(44)
                    t6_J0019_SEG1 = jisyaKmk(53)

                    ' OUTCNT is raised before the resize, so the new record sits at the new
                    ' OUTCNT. If OUTCNT is 4 before this row, the record goes to index 5 and
                    ' records 0 to 4 are kept.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can change only the last dimension. That is why records are
                    ' the second index and the field range stays fixed at 0 to 200, and every call
                    ' has to keep the first bound at 200 or the resize fails. Fields of a new
                    ' record that this method never sets, 7 to 46, 54 to 76 and 133 to 200, stay
                    ' Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'データセット
                    JISYFDW(0, OUTCNT) = Date.Parse(jisyaTable1("tb1_NENDO")).ToString("yy") '    年度
                    ' The year field above keeps only the last two digits of NENDO's year. Val
                    ' turns the prefecture value into a number before the "00" format, so 1
                    ' becomes "01" and 13 stays "13". A value of 100 or more would print all its
                    ' digits and make the field wider.
                    JISYFDW(1, OUTCNT) = Val(jisyaTable1("tb1_TCD")).ToString("00") '  都道府県番号
                    ' The "000" format pads the insurer number to three digits, so 7 becomes "007"
                    ' and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(jisyaTable1("tb1_HCD")).ToString("000") '   保険者番号
                    ' Field 3 holds the constant "05" in every record this method writes.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Field 4 is the run date, not the data year, so running the method on another
                    ' day changes it. The yyMMdd format always gives six digits.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The value is looked up by HCD and TCD in the insurer master and written as an
                    ' integer with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jisyaTable1("tb1_HCD") & " and TCD=" & jisyaTable1("tb1_TCD"))).ToString("0") ' 保険者区分
                    ' Field 6 is 84 spaces. The text item J0001 goes to field 47+n, where n is 0
                    ' for the overall row and 1 to 6 for the sub-items. It is padded on the right
                    ' with spaces up to a width of 10 as measured by modString.LenB; a value
                    ' already at 10 or more is written unchanged, not cut.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '予備
                    '事業実施
                    '-----------------全体の事業実施額（未実施を含む）------------------------
                    JISYFDW(47, OUTCNT) = If(modString.LenB(jisyaTable1("tb1_J0001")) < 10, _
                                                    (jisyaTable1("tb1_J0001")) & New String(" "c, 10 - modString.LenB(jisyaTable1("tb1_J0001"))), (jisyaTable1("tb1_J0001"))) '①-1全体の事業実施額（未実施を含む）①-1  [全体の事業実施額（未実施を含む）]
                    ' The overall row's amounts fill 77 to 84 in the column order J0011, J0012,
                    ' J0013, J0014, J0015, J0017, J0018, J0019. Sub-item n follows at 77+8n plus
                    ' that position, so sub-item 3's J0015 (position 4) lands at 77+24+4 = 105.
                    ' These values come straight from jisyaTable1, so the start values used for
                    ' sub-items are not applied here.
                    JISYFDW(77, OUTCNT) = If(jisyaTable1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0011"))).ToString("000000000000")) '②　全体の事業実施額（未実施を含む）②  [全体の事業実施額（未実施を含む）]
                    JISYFDW(78, OUTCNT) = If(jisyaTable1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0012"))).ToString("000000000000")) '②　全体の事業実施額（未実施を含む）②  [全体の事業実施額（未実施を含む）]
                    JISYFDW(79, OUTCNT) = If(jisyaTable1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0013"))).ToString("000000000000")) '②　全体の事業実施額（未実施を含む）②  [全体の事業実施額（未実施を含む）]
                    JISYFDW(80, OUTCNT) = If(jisyaTable1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0014"))).ToString("000000000000")) '②　全体の事業実施額（未実施を含む）②  [全体の事業実施額（未実施を含む）]
                    JISYFDW(81, OUTCNT) = If(jisyaTable1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0015"))).ToString("000000000000")) '②　全体の事業実施額（未実施を含む）②  [全体の事業実施額（未実施を含む）]
                    ' J0017 is multiplied by 100000 before formatting, so it is written as a whole
                    ' number with five implied decimal places. For example, 0.25 gives
                    ' "0000000025000" and 1.5 gives "0000000150000". Any digits past the fifth
                    ' decimal place are rounded off by the format, which has no decimal places.
                    JISYFDW(82, OUTCNT) = If(jisyaTable1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0017") * 100000)).ToString("000000000000")) '③　全体の事業実施額（未実施を含む）③  [全体の事業実施額（未実施を含む）]
                    JISYFDW(83, OUTCNT) = If(jisyaTable1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0018"))).ToString("000000000000")) '④全体の事業実施額（未実施を含む）④  [全体の事業実施額（未実施を含む）]
                    ' The twelve-zero format pads but never truncates. A value of a trillion or
                    ' more prints thirteen or more digits and makes the field longer than 13
                    ' characters.
                    JISYFDW(84, OUTCNT) = If(jisyaTable1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jisyaTable1("tb1_J0019"))).ToString("000000000000")) '④全体の事業実施額（未実施を含む）④  [全体の事業実施額（未実施を含む）]
                    '-----------------小項目１------------------------
                    JISYFDW(48, OUTCNT) = If(modString.LenB(t1_J0001_SEG1) < 10, _
                                                    t1_J0001_SEG1 & New String(" "c, 10 - modString.LenB(t1_J0001_SEG1)), t1_J0001_SEG1) '①-1小項目１①-1  [小項目１]
                    ' The signed amount layout is one sign character and then twelve digits, 13
                    ' characters in all. Zero or positive gets "0" and negative gets "-". For
                    ' example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' string is compared with 0 numerically through late binding. An amount slot
                    ' not filled is still "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(t1_J0011_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011_SEG1)).ToString("000000000000")) '②　小項目１②  [小項目１]
                    ' Sub-item 1's amounts take fields 85 to 92, in the same column order as the
                    ' overall row's 77 to 84. Each later sub-item moves up by 8.
                    JISYFDW(86, OUTCNT) = If(t1_J0012_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012_SEG1)).ToString("000000000000")) '②　小項目１②  [小項目１]
                    JISYFDW(87, OUTCNT) = If(t1_J0013_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013_SEG1)).ToString("000000000000")) '②　小項目１②  [小項目１]
                    JISYFDW(88, OUTCNT) = If(t1_J0014_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014_SEG1)).ToString("000000000000")) '②　小項目１②  [小項目１]
                    JISYFDW(89, OUTCNT) = If(t1_J0015_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015_SEG1)).ToString("000000000000")) '②　小項目１②  [小項目１]
                    JISYFDW(90, OUTCNT) = If(t1_J0017_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0017_SEG1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0017_SEG1 * 100000)).ToString("000000000000")) '③　小項目１③  [小項目１]
                    JISYFDW(91, OUTCNT) = If(t1_J0018_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018_SEG1)).ToString("000000000000")) '④小項目１④  [小項目１]
                    JISYFDW(92, OUTCNT) = If(t1_J0019_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019_SEG1)).ToString("000000000000")) '④小項目１④  [小項目１]
                    '-----------------小項目２------------------------
                    JISYFDW(49, OUTCNT) = If(modString.LenB(t2_J0001_SEG1) < 10, _
                                                    t2_J0001_SEG1 & New String(" "c, 10 - modString.LenB(t2_J0001_SEG1)), t2_J0001_SEG1) '①-1小項目２①-1  [小項目２]
                    ' Sub-item 2 writes its amounts to 93 to 100 and its text item to 49.
                    JISYFDW(93, OUTCNT) = If(t2_J0011_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0011_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0011_SEG1)).ToString("000000000000")) '②　小項目２②  [小項目２]
                    JISYFDW(94, OUTCNT) = If(t2_J0012_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0012_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0012_SEG1)).ToString("000000000000")) '②　小項目２②  [小項目２]
                    JISYFDW(95, OUTCNT) = If(t2_J0013_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0013_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0013_SEG1)).ToString("000000000000")) '②　小項目２②  [小項目２]
                    JISYFDW(96, OUTCNT) = If(t2_J0014_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0014_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0014_SEG1)).ToString("000000000000")) '②　小項目２②  [小項目２]
                    JISYFDW(97, OUTCNT) = If(t2_J0015_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0015_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0015_SEG1)).ToString("000000000000")) '②　小項目２②  [小項目２]
                    JISYFDW(98, OUTCNT) = If(t2_J0017_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0017_SEG1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0017_SEG1 * 100000)).ToString("000000000000")) '③　小項目２③  [小項目２]
                    JISYFDW(99, OUTCNT) = If(t2_J0018_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0018_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0018_SEG1)).ToString("000000000000")) '④小項目２④  [小項目２]
                    JISYFDW(100, OUTCNT) = If(t2_J0019_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0019_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0019_SEG1)).ToString("000000000000")) '④小項目２④  [小項目２]
                    '-----------------小項目３------------------------
                    JISYFDW(50, OUTCNT) = If(modString.LenB(t3_J0001_SEG1) < 10, _
                                                    t3_J0001_SEG1 & New String(" "c, 10 - modString.LenB(t3_J0001_SEG1)), t3_J0001_SEG1) '①-1小項目３①-1  [小項目３]
                    ' Sub-item 3 writes 101 to 108; its J0015 at 105 matches the 77+8n rule worked
                    ' out above.
                    JISYFDW(101, OUTCNT) = If(t3_J0011_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0011_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0011_SEG1)).ToString("000000000000")) '②　小項目３②  [小項目３]
                    JISYFDW(102, OUTCNT) = If(t3_J0012_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0012_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0012_SEG1)).ToString("000000000000")) '②　小項目３②  [小項目３]
                    JISYFDW(103, OUTCNT) = If(t3_J0013_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0013_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0013_SEG1)).ToString("000000000000")) '②　小項目３②  [小項目３]
                    JISYFDW(104, OUTCNT) = If(t3_J0014_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0014_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0014_SEG1)).ToString("000000000000")) '②　小項目３②  [小項目３]
                    JISYFDW(105, OUTCNT) = If(t3_J0015_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0015_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0015_SEG1)).ToString("000000000000")) '②　小項目３②  [小項目３]
                    JISYFDW(106, OUTCNT) = If(t3_J0017_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0017_SEG1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0017_SEG1 * 100000)).ToString("000000000000")) '③　小項目３③  [小項目３]
                    JISYFDW(107, OUTCNT) = If(t3_J0018_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0018_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0018_SEG1)).ToString("000000000000")) '④小項目３④  [小項目３]
                    JISYFDW(108, OUTCNT) = If(t3_J0019_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0019_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0019_SEG1)).ToString("000000000000")) '④小項目３④  [小項目３]
                    '-----------------小項目４------------------------
                    JISYFDW(51, OUTCNT) = If(modString.LenB(t4_J0001_SEG1) < 10, _
                                                    t4_J0001_SEG1 & New String(" "c, 10 - modString.LenB(t4_J0001_SEG1)), t4_J0001_SEG1) '①-1小項目４①-1  [小項目４]
                    ' Sub-item 4 writes its amounts to 109 to 116 and its text item to 51.
                    JISYFDW(109, OUTCNT) = If(t4_J0011_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0011_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0011_SEG1)).ToString("000000000000")) '②　小項目４②  [小項目４]
                    JISYFDW(110, OUTCNT) = If(t4_J0012_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0012_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0012_SEG1)).ToString("000000000000")) '②　小項目４②  [小項目４]
                    JISYFDW(111, OUTCNT) = If(t4_J0013_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0013_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0013_SEG1)).ToString("000000000000")) '②　小項目４②  [小項目４]
                    JISYFDW(112, OUTCNT) = If(t4_J0014_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0014_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0014_SEG1)).ToString("000000000000")) '②　小項目４②  [小項目４]
                    JISYFDW(113, OUTCNT) = If(t4_J0015_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0015_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0015_SEG1)).ToString("000000000000")) '②　小項目４②  [小項目４]
                    JISYFDW(114, OUTCNT) = If(t4_J0017_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0017_SEG1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0017_SEG1 * 100000)).ToString("000000000000")) '③　小項目４③  [小項目４]
                    JISYFDW(115, OUTCNT) = If(t4_J0018_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0018_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0018_SEG1)).ToString("000000000000")) '④小項目４④  [小項目４]
                    JISYFDW(116, OUTCNT) = If(t4_J0019_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0019_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0019_SEG1)).ToString("000000000000")) '④小項目４④  [小項目４]
                    '-----------------小項目５------------------------
                    JISYFDW(52, OUTCNT) = If(modString.LenB(t5_J0001_SEG1) < 10, _
                                                    t5_J0001_SEG1 & New String(" "c, 10 - modString.LenB(t5_J0001_SEG1)), t5_J0001_SEG1) '①-1小項目５①-1  [小項目５]
                    ' Sub-item 5 writes its amounts to 117 to 124 and its text item to 52.
                    JISYFDW(117, OUTCNT) = If(t5_J0011_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0011_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0011_SEG1)).ToString("000000000000")) '②　小項目５②  [小項目５]
                    JISYFDW(118, OUTCNT) = If(t5_J0012_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0012_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0012_SEG1)).ToString("000000000000")) '②　小項目５②  [小項目５]
                    JISYFDW(119, OUTCNT) = If(t5_J0013_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0013_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0013_SEG1)).ToString("000000000000")) '②　小項目５②  [小項目５]
                    JISYFDW(120, OUTCNT) = If(t5_J0014_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0014_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0014_SEG1)).ToString("000000000000")) '②　小項目５②  [小項目５]
                    JISYFDW(121, OUTCNT) = If(t5_J0015_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0015_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0015_SEG1)).ToString("000000000000")) '②　小項目５②  [小項目５]
                    JISYFDW(122, OUTCNT) = If(t5_J0017_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0017_SEG1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0017_SEG1 * 100000)).ToString("000000000000")) '③　小項目５③  [小項目５]
                    JISYFDW(123, OUTCNT) = If(t5_J0018_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0018_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0018_SEG1)).ToString("000000000000")) '④小項目５④  [小項目５]
                    JISYFDW(124, OUTCNT) = If(t5_J0019_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0019_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0019_SEG1)).ToString("000000000000")) '④小項目５④  [小項目５]
                    '-----------------小項目６------------------------
                    JISYFDW(53, OUTCNT) = If(modString.LenB(t6_J0001_SEG1) < 10, _
                                                    t6_J0001_SEG1 & New String(" "c, 10 - modString.LenB(t6_J0001_SEG1)), t6_J0001_SEG1) '①-1小項目６①-1  [小項目６]
                    ' Sub-item 6 writes its amounts to 125 to 132, the highest field index this
                    ' method sets, well within the bound of 200.
                    JISYFDW(125, OUTCNT) = If(t6_J0011_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0011_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0011_SEG1)).ToString("000000000000")) '②　小項目６②  [小項目６]
                    JISYFDW(126, OUTCNT) = If(t6_J0012_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0012_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0012_SEG1)).ToString("000000000000")) '②　小項目６②  [小項目６]
                    JISYFDW(127, OUTCNT) = If(t6_J0013_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0013_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0013_SEG1)).ToString("000000000000")) '②　小項目６②  [小項目６]
                    JISYFDW(128, OUTCNT) = If(t6_J0014_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0014_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0014_SEG1)).ToString("000000000000")) '②　小項目６②  [小項目６]
                    JISYFDW(129, OUTCNT) = If(t6_J0015_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0015_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0015_SEG1)).ToString("000000000000")) '②　小項目６②  [小項目６]
                    JISYFDW(130, OUTCNT) = If(t6_J0017_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0017_SEG1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0017_SEG1 * 100000)).ToString("000000000000")) '③　小項目６③  [小項目６]
                    JISYFDW(131, OUTCNT) = If(t6_J0018_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0018_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0018_SEG1)).ToString("000000000000")) '④小項目６④  [小項目６]
                    JISYFDW(132, OUTCNT) = If(t6_J0019_SEG1 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0019_SEG1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0019_SEG1)).ToString("000000000000")) '④小項目６④  [小項目６]
                Loop
            End If
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException. The Finally block still runs before the exception leaves, so both
            ' readers are closed.
            Throw New Exception("DJOY070221F05 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one. Each is checked for Nothing
            ' because an exception can occur before either query has run.
            If jisyaTable2 IsNot Nothing Then jisyaTable2.Dispose()
            ' The readers are disposed here. The outer reader's rows are consumed inside the
            ' loop, so it must stay open until the loop has finished.
            If jisyaTable1 IsNot Nothing Then jisyaTable1.Dispose()
        End Try
        ' Reached only when the Try block ends normally, which includes the case where the first
        ' query returned no rows.
        DJOY070221F05 = True

    End Function

End Class
