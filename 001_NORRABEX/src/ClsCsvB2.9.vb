' Writes one CSV export in Shift JIS for a given fiscal-year value and prefecture code: a quoted
' title row, then one line per matching record built from JISKT22 and four child tables joined on
' NENDO, TCD and HCD. The selection mode g選択 decides whether one insurer number is read or every
' insurer flagged SEL=1 in 保険者マスタ. Each row combines the query result with an insurer-name lookup
' through Refer and an era label from GetWareki2, then passes through CNM_CUT. Afterwards the file
' is deleted if it has no data rows or the export failed; otherwise its row count is added to
' BETCNT.
Option Strict Off
Option Explicit On

Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class ClsCsvB2

    '保険者単位BET-CSV
    Public Function JB02022CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The function either returns True at its end or throws; every failure ends in an
        ' exception, so the False set here is never handed back to a caller.
        JB02022CV = False
        ' myReader stays Nothing until the query runs, so the Finally block can tell whether there
        ' is a reader to dispose.
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWrite As String = ""
        Dim myWriter As StreamWriter = Nothing
        ' FileOpenFlg is True from the moment the writer exists until the normal close; if it is
        ' still True in Finally, the Try block was left by an exception.
        Dim FileOpenFlg As Boolean = False
        ' iCnt counts data lines written, excluding the title row; zero causes the file to be
        ' deleted, and otherwise this total is what gets added to BETCNT.
        Dim iCnt As Integer = 0

        'BET-CSV作成共通部の出力（JP325022）---------------------------------------
        strSQL = "SELECT "
        ' TCD is selected but never written to the CSV; it feeds the 保険者マスタ name lookup together
        ' with HCD.
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J0091 As tb1_J0091"
        strSQL += ",tb1.J0092 As tb1_J0092"
        strSQL += ",tb1.J0094 As tb1_J0094"
        strSQL += ",tb1.J0095 As tb1_J0095"
        strSQL += ",tb1.J4061 As tb1_J4061"
        strSQL += ",tb1.J0096 As tb1_J0096"
        strSQL += ",tb1.J4062 As tb1_J4062"
        strSQL += ",tb1.J0098 As tb1_J0098"
        strSQL += ",tb1.J4063 As tb1_J4063"
        strSQL += ",tb1.J0111 As tb1_J0111"
        strSQL += ",tb1.J0112 As tb1_J0112"
        strSQL += ",tb1.J0114 As tb1_J0114"
        strSQL += ",tb1.J0115 As tb1_J0115"
        strSQL += ",tb1.J4071 As tb1_J4071"
        strSQL += ",tb1.J0116 As tb1_J0116"
        strSQL += ",tb1.J4072 As tb1_J4072"
        strSQL += ",tb1.J0118 As tb1_J0118"
        strSQL += ",tb1.J4073 As tb1_J4073"
        strSQL += ",tb5.J4081 As tb5_J4081"
        strSQL += ",tb5.J4082 As tb5_J4082"
        strSQL += ",tb5.J4083 As tb5_J4083"
        strSQL += ",tb5.J4084 As tb5_J4084"
        strSQL += ",tb5.J4085 As tb5_J4085"
        strSQL += ",tb5.J4086 As tb5_J4086"
        strSQL += ",tb5.J4087 As tb5_J4087"
        strSQL += ",tb5.J4088 As tb5_J4088"
        strSQL += ",tb5.J4091 As tb5_J4091"
        strSQL += ",tb5.J4092 As tb5_J4092"
        strSQL += ",tb5.J4093 As tb5_J4093"
        strSQL += ",tb5.J4094 As tb5_J4094"
        strSQL += ",tb5.J4095 As tb5_J4095"
        strSQL += ",tb5.J4096 As tb5_J4096"
        strSQL += ",tb5.J4097 As tb5_J4097"
        strSQL += ",tb5.J4098 As tb5_J4098"
        strSQL += ",tb2.J0674 As tb2_J0674"
        strSQL += ",tb2.J0675 As tb2_J0675"
        strSQL += ",tb2.J0676 As tb2_J0676"
        strSQL += ",tb2.J0677 As tb2_J0677"
        strSQL += ",tb2.J4101 As tb2_J4101"
        strSQL += ",tb2.J0678 As tb2_J0678"
        strSQL += ",tb2.J4102 As tb2_J4102"
        strSQL += ",tb2.J0679 As tb2_J0679"
        strSQL += ",tb2.J0694 As tb2_J0694"
        strSQL += ",tb2.J0695 As tb2_J0695"
        strSQL += ",tb2.J0696 As tb2_J0696"
        strSQL += ",tb2.J0697 As tb2_J0697"
        strSQL += ",tb2.J4111 As tb2_J4111"
        strSQL += ",tb2.J0698 As tb2_J0698"
        strSQL += ",tb2.J4112 As tb2_J4112"
        strSQL += ",tb2.J0699 As tb2_J0699"
        strSQL += ",tb3.J0704 As tb3_J0704"
        strSQL += ",tb3.J0705 As tb3_J0705"
        strSQL += ",tb3.J0706 As tb3_J0706"
        strSQL += ",tb3.J0707 As tb3_J0707"
        strSQL += ",tb3.J4121 As tb3_J4121"
        strSQL += ",tb3.J0708 As tb3_J0708"
        strSQL += ",tb3.J4122 As tb3_J4122"
        strSQL += ",tb3.J0709 As tb3_J0709"
        strSQL += ",tb3.J0724 As tb3_J0724"
        strSQL += ",tb3.J0725 As tb3_J0725"
        strSQL += ",tb3.J0726 As tb3_J0726"
        strSQL += ",tb3.J0727 As tb3_J0727"
        strSQL += ",tb3.J4131 As tb3_J4131"
        strSQL += ",tb3.J0728 As tb3_J0728"
        strSQL += ",tb3.J4132 As tb3_J4132"
        strSQL += ",tb3.J0729 As tb3_J0729"
        strSQL += ",tb4.J0734 As tb4_J0734"
        strSQL += ",tb4.J0735 As tb4_J0735"
        strSQL += ",tb4.J0736 As tb4_J0736"
        strSQL += ",tb4.J0737 As tb4_J0737"
        strSQL += ",tb4.J4141 As tb4_J4141"
        strSQL += ",tb4.J0738 As tb4_J0738"
        strSQL += ",tb4.J4142 As tb4_J4142"
        strSQL += ",tb4.J0739 As tb4_J0739"
        strSQL += ",tb4.J0754 As tb4_J0754"
        strSQL += ",tb4.J0755 As tb4_J0755"
        strSQL += ",tb4.J0756 As tb4_J0756"
        strSQL += ",tb4.J0757 As tb4_J0757"
        strSQL += ",tb4.J4151 As tb4_J4151"
        strSQL += ",tb4.J0758 As tb4_J0758"
        strSQL += ",tb4.J4152 As tb4_J4152"
        strSQL += ",tb4.J0759 As tb4_J0759"
        strSQL += ",tb1.J4161 As tb1_J4161"
        strSQL += ",tb1.J4171 As tb1_J4171"

        ' All four joins are inner joins, so a JISKT22 row with no matching NENDO/TCD/HCD row in
        ' any one of JISKT222 to JISKT225 is left out of the export entirely.
        strSQL += " from JISKT22 As tb1 "
        strSQL += " inner join JISKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        strSQL += " inner join JISKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        strSQL += " inner join JISKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        strSQL += " inner join JISKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        ' Parameters are spliced into the SQL text: NENDO has each single quote doubled so it
        ' stays inside its string literal, and both codes pass through Val, so text becomes its
        ' leading number ("13abc" gives 13, "" gives 0). g選択 is written in as a literal and
        ' compared with 0 and 1 by the database: with 0 only HCD equal to pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches,
        ' with 1 the insurer number is ignored and every HCD with SEL=1 matches, and with 2 both
        ' sides are false so no rows come back.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                " and " &
                " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                " and " &
                " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & g選択 & "=0) or " &
                "  ((select SEL from 保険者マスタ where TCD=tb1.TCD " &
                                                                        " and " &
                                                                        " HCD=tb1.HCD)=1" &
                                                                        " " & " and " & g選択 & "=1)) " &
                "and " &
                "tb1.HCD between 300 and 887 " &
                " and " &
                " tb1.NENDO=tb5.NENDO " &
                " and " &
                " tb1.TCD=tb5.TCD " &
                " and " &
                " tb1.HCD=tb5.HCD "
        ' NENDO is fixed by the filter, so in effect the rows come out in ascending insurer-number
        ' order.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        Dim encSjis As System.Text.Encoding
        ' The Japanese title labels and the era text from GetWareki2 are encoded with this code
        ' page when written.
        encSjis = System.Text.Encoding.GetEncoding(932) 'シフトＪＩＳを指定

        ' Passing False overwrites any existing file at pPATH instead of appending. The writer is
        ' opened before the Try, so if this constructor fails, the exception reaches the caller
        ' without the "JB02022CV" prefix and the Finally block does not run.
        myWriter = New StreamWriter(pPATH, False, encSjis)
        FileOpenFlg = True
        Try

            'タイトル行
            strWrite = ""
            ' The title row has 87 quoted labels: year, insurer number, insurer name, then the 84
            ' selected J columns in the same order the loop writes them; a column added to the
            ' SELECT needs a label here and a value in the loop at the same position, or headings
            ' and values drift apart.
            strWrite += """" & "年度" & """"
            strWrite += "," & """" & "保険者番号" & """"
            strWrite += "," & """" & "保険者名" & """"
            strWrite += "," & """" & "J0091" & """"
            strWrite += "," & """" & "J0092" & """"
            strWrite += "," & """" & "J0094" & """"
            strWrite += "," & """" & "J0095" & """"
            strWrite += "," & """" & "J4061" & """"
            strWrite += "," & """" & "J0096" & """"
            strWrite += "," & """" & "J4062" & """"
            strWrite += "," & """" & "J0098" & """"
            strWrite += "," & """" & "J4063" & """"
            strWrite += "," & """" & "J0111" & """"
            strWrite += "," & """" & "J0112" & """"
            strWrite += "," & """" & "J0114" & """"
            strWrite += "," & """" & "J0115" & """"
            strWrite += "," & """" & "J4071" & """"
            strWrite += "," & """" & "J0116" & """"
            strWrite += "," & """" & "J4072" & """"
            strWrite += "," & """" & "J0118" & """"
            strWrite += "," & """" & "J4073" & """"
            strWrite += "," & """" & "J4081" & """"
            strWrite += "," & """" & "J4082" & """"
            strWrite += "," & """" & "J4083" & """"
            strWrite += "," & """" & "J4084" & """"
            strWrite += "," & """" & "J4085" & """"
            strWrite += "," & """" & "J4086" & """"
            strWrite += "," & """" & "J4087" & """"
            strWrite += "," & """" & "J4088" & """"
            strWrite += "," & """" & "J4091" & """"
            strWrite += "," & """" & "J4092" & """"
            strWrite += "," & """" & "J4093" & """"
            strWrite += "," & """" & "J4094" & """"
            strWrite += "," & """" & "J4095" & """"
            strWrite += "," & """" & "J4096" & """"
            strWrite += "," & """" & "J4097" & """"
            strWrite += "," & """" & "J4098" & """"
            strWrite += "," & """" & "J0674" & """"
            strWrite += "," & """" & "J0675" & """"
            strWrite += "," & """" & "J0676" & """"
            strWrite += "," & """" & "J0677" & """"
            strWrite += "," & """" & "J4101" & """"
            strWrite += "," & """" & "J0678" & """"
            strWrite += "," & """" & "J4102" & """"
            strWrite += "," & """" & "J0679" & """"
            strWrite += "," & """" & "J0694" & """"
            strWrite += "," & """" & "J0695" & """"
            strWrite += "," & """" & "J0696" & """"
            strWrite += "," & """" & "J0697" & """"
            strWrite += "," & """" & "J4111" & """"
            strWrite += "," & """" & "J0698" & """"
            strWrite += "," & """" & "J4112" & """"
            strWrite += "," & """" & "J0699" & """"
            strWrite += "," & """" & "J0704" & """"
            strWrite += "," & """" & "J0705" & """"
            strWrite += "," & """" & "J0706" & """"
            strWrite += "," & """" & "J0707" & """"
            strWrite += "," & """" & "J4121" & """"
            strWrite += "," & """" & "J0708" & """"
            strWrite += "," & """" & "J4122" & """"
            strWrite += "," & """" & "J0709" & """"
            strWrite += "," & """" & "J0724" & """"
            strWrite += "," & """" & "J0725" & """"
            strWrite += "," & """" & "J0726" & """"
            strWrite += "," & """" & "J0727" & """"
            strWrite += "," & """" & "J4131" & """"
            strWrite += "," & """" & "J0728" & """"
            strWrite += "," & """" & "J4132" & """"
            strWrite += "," & """" & "J0729" & """"
            strWrite += "," & """" & "J0734" & """"
            strWrite += "," & """" & "J0735" & """"
            strWrite += "," & """" & "J0736" & """"
            strWrite += "," & """" & "J0737" & """"
            strWrite += "," & """" & "J4141" & """"
            strWrite += "," & """" & "J0738" & """"
            strWrite += "," & """" & "J4142" & """"
            strWrite += "," & """" & "J0739" & """"
            strWrite += "," & """" & "J0754" & """"
            strWrite += "," & """" & "J0755" & """"
            strWrite += "," & """" & "J0756" & """"
            strWrite += "," & """" & "J0757" & """"
            strWrite += "," & """" & "J4151" & """"
            strWrite += "," & """" & "J0758" & """"
            strWrite += "," & """" & "J4152" & """"
            strWrite += "," & """" & "J0759" & """"
            strWrite += "," & """" & "J4161" & """"
            strWrite += "," & """" & "J4171" & """"

            'タイトル行のcsv保存
            myWriter.WriteLine(strWrite)

            '対象データ取得および出力
            myReader = dbj.ExecuteSql2(strSQL, -1)  '最大件数(-1は制限なし)
            ' With no rows the loop is skipped and iCnt stays 0, which is what makes Finally
            ' remove the file.
            If myReader.HasRows = False Then
            Else

                ' Read moves to the next record and returns False after the last one, ending the
                ' loop; each pass writes exactly one CSV line.
                Do Until myReader.Read = False
                    ' A row is built in the title row's order: quoted era year, insurer number as
                    ' three digits, insurer name quoted only when the lookup returns text (an
                    ' empty field otherwise), then the 84 J values written unquoted. Refer runs
                    ' twice per row, once for the test and once for the value. HCD is already
                    ' limited to 300–887 by the query, so the "000" format leaves e.g. 305 as
                    ' "305". Only data lines go through CNM_CUT; the title row is written as is.
                    strWrite = ""

                    'ファイル出力-------------------------------------------------------------------------------
                    ' 年度
                    If myReader("tb1_NENDO") = "2019/01/01" Then
                        ' Only a NENDO equal to 2019/01/01 is shifted: DateAdd adds five months,
                        ' giving 2019/06/01, and GetWareki2 formats that date as the era-year
                        ' label.
                        strWrite += """" & GetWareki2(DateAdd("M", 5, myReader("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        ' Every other NENDO is formatted as read, with the same "ggJJ年度" pattern.
                        strWrite += """" & GetWareki2(myReader("tb1_NENDO"), "ggJJ年度") & """"
                    End If
                    ' 保険者番号
                    strWrite += "," & Val(myReader("tb1_HCD")).ToString("000")
                    ' 保険者名
                    strWrite += "," & If(Refer("保険者マスタ", "HNM",
                                          "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "",
                                 """" & Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) & """", "")
                    'J0091
                    strWrite += "," & myReader("tb1_J0091")
                    'J0092
                    strWrite += "," & myReader("tb1_J0092")
                    'J0094
                    strWrite += "," & myReader("tb1_J0094")
                    'J0095
                    strWrite += "," & myReader("tb1_J0095")
                    'J4061
                    strWrite += "," & myReader("tb1_J4061")
                    'J0096
                    strWrite += "," & myReader("tb1_J0096")
                    'J4062
                    strWrite += "," & myReader("tb1_J4062")
                    'J0098
                    strWrite += "," & myReader("tb1_J0098")
                    'J4063
                    strWrite += "," & myReader("tb1_J4063")
                    'J0111
                    strWrite += "," & myReader("tb1_J0111")
                    'J0112
                    strWrite += "," & myReader("tb1_J0112")
                    'J0114
                    strWrite += "," & myReader("tb1_J0114")
                    'J0115
                    strWrite += "," & myReader("tb1_J0115")
                    'J4071
                    strWrite += "," & myReader("tb1_J4071")
                    'J0116
                    strWrite += "," & myReader("tb1_J0116")
                    'J4072
                    strWrite += "," & myReader("tb1_J4072")
                    'J0118
                    strWrite += "," & myReader("tb1_J0118")
                    'J4073
                    strWrite += "," & myReader("tb1_J4073")


                    'J4081
                    strWrite += "," & myReader("tb5_J4081")
                    'J4082
                    strWrite += "," & myReader("tb5_J4082")
                    'J4083
                    strWrite += "," & myReader("tb5_J4083")
                    'J4084
                    strWrite += "," & myReader("tb5_J4084")
                    'J4085
                    strWrite += "," & myReader("tb5_J4085")
                    'J4086
                    strWrite += "," & myReader("tb5_J4086")
                    'J4087
                    strWrite += "," & myReader("tb5_J4087")
                    'J4088
                    strWrite += "," & myReader("tb5_J4088")
                    'J4091
                    strWrite += "," & myReader("tb5_J4091")
                    'J4092
                    strWrite += "," & myReader("tb5_J4092")
                    'J4093
                    strWrite += "," & myReader("tb5_J4093")
                    'J4094
                    strWrite += "," & myReader("tb5_J4094")
                    'J4095
                    strWrite += "," & myReader("tb5_J4095")
                    'J4096
                    strWrite += "," & myReader("tb5_J4096")
                    'J4097
                    strWrite += "," & myReader("tb5_J4097")
                    'J4098
                    strWrite += "," & myReader("tb5_J4098")

                    'J0674
                    strWrite += "," & myReader("tb2_J0674")
                    'J0675
                    strWrite += "," & myReader("tb2_J0675")
                    'J0676
                    strWrite += "," & myReader("tb2_J0676")
                    'J0677
                    strWrite += "," & myReader("tb2_J0677")
                    'J4101
                    strWrite += "," & myReader("tb2_J4101")
                    'J0678
                    strWrite += "," & myReader("tb2_J0678")
                    'J4102
                    strWrite += "," & myReader("tb2_J4102")
                    'J0679
                    strWrite += "," & myReader("tb2_J0679")
                    'J0694
                    strWrite += "," & myReader("tb2_J0694")
                    'J0695
                    strWrite += "," & myReader("tb2_J0695")
                    'J0696
                    strWrite += "," & myReader("tb2_J0696")
                    'J0697
                    strWrite += "," & myReader("tb2_J0697")
                    'J4111
                    strWrite += "," & myReader("tb2_J4111")
                    'J0698
                    strWrite += "," & myReader("tb2_J0698")
                    'J4112
                    strWrite += "," & myReader("tb2_J4112")
                    'J0699
                    strWrite += "," & myReader("tb2_J0699")

                    'J0704
                    strWrite += "," & myReader("tb3_J0704")
                    'J0705
                    strWrite += "," & myReader("tb3_J0705")
                    'J0706
                    strWrite += "," & myReader("tb3_J0706")
                    'J0707
                    strWrite += "," & myReader("tb3_J0707")
                    'J4121
                    strWrite += "," & myReader("tb3_J4121")
                    'J0708
                    strWrite += "," & myReader("tb3_J0708")
                    'J4122
                    strWrite += "," & myReader("tb3_J4122")
                    'J0709
                    strWrite += "," & myReader("tb3_J0709")
                    'J0724
                    strWrite += "," & myReader("tb3_J0724")
                    'J0725
                    strWrite += "," & myReader("tb3_J0725")
                    'J0726
                    strWrite += "," & myReader("tb3_J0726")
                    'J0727
                    strWrite += "," & myReader("tb3_J0727")
                    'J4131
                    strWrite += "," & myReader("tb3_J4131")
                    'J0728
                    strWrite += "," & myReader("tb3_J0728")
                    'J4132
                    strWrite += "," & myReader("tb3_J4132")
                    'J0729
                    strWrite += "," & myReader("tb3_J0729")

                    'J0734
                    strWrite += "," & myReader("tb4_J0734")
                    'J0735
                    strWrite += "," & myReader("tb4_J0735")
                    'J0736
                    strWrite += "," & myReader("tb4_J0736")
                    'J0737
                    strWrite += "," & myReader("tb4_J0737")
                    'J4141
                    strWrite += "," & myReader("tb4_J4141")
                    'J0738
                    strWrite += "," & myReader("tb4_J0738")
                    'J4142
                    strWrite += "," & myReader("tb4_J4142")
                    'J0739
                    strWrite += "," & myReader("tb4_J0739")
                    'J0754
                    strWrite += "," & myReader("tb4_J0754")
                    'J0755
                    strWrite += "," & myReader("tb4_J0755")
                    'J0756
                    strWrite += "," & myReader("tb4_J0756")
                    'J0757
                    strWrite += "," & myReader("tb4_J0757")
                    'J4151
                    strWrite += "," & myReader("tb4_J4151")
                    'J0758
                    strWrite += "," & myReader("tb4_J0758")
                    'J4152
                    strWrite += "," & myReader("tb4_J4152")
                    'J0759
                    strWrite += "," & myReader("tb4_J0759")

                    'J4161
                    strWrite += "," & myReader("tb1_J4161")
                    'J4171
                    strWrite += "," & myReader("tb1_J4171")

                    'データのcsv保存
                    myWriter.WriteLine(CNM_CUT(strWrite))
                    ' The count rises only after WriteLine returns, so it matches the number of
                    ' data lines handed to the writer.
                    iCnt = iCnt + 1

                Loop
            End If
            ' Disposing here releases the query result as soon as the last row is read; Finally
            ' repeats the Dispose call, which also covers the exception path.
            myReader.Dispose()

            'ファイルを閉じる
            myWriter.Close()
            ' Clearing the flag after a successful close tells Finally not to close again, and it
            ' marks the run as error-free for the delete-or-count decision.
            FileOpenFlg = False
        Catch ex As Exception
            ' The original exception is kept as InnerException and its message is prefixed with
            ' the function name, so the caller can see which export failed; Finally still runs as
            ' the exception leaves the function.
            Throw New Exception("JB02022CV " & ex.Message, ex)
        Finally
            ' Runs on both paths; myReader is Nothing only when the failure came before
            ' ExecuteSql2 returned a reader.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
            'ファイルを閉じる
            Dim wErr As Boolean = FileOpenFlg
            ' FileOpenFlg is still True here only on the exception path, so the writer is closed
            ' to release pPATH before the file can be deleted; wErr keeps that state for the
            ' decision below.
            If FileOpenFlg = True Then
                myWriter.Close()
            End If
            'BET-CSVファイルを削除
            If (iCnt = 0 Or wErr) And File.Exists(pPATH) Then
                ' Also runs after an exception. A file holding only the title row is removed. If
                ' some rows were written before a failure, the partial file is removed too and
                ' those rows are not added to BETCNT.
                File.Delete(pPATH)
            ElseIf Not wErr Then
                ' Runs only on the error-free path when the file was not deleted; BETCNT then
                ' grows by iCnt, e.g. two kept exports of 3 and 5 rows add 8.
                BETCNT = BETCNT + iCnt
            End If
        End Try
        ' Reaching this line means the query, every write and the close all succeeded; even an
        ' export that produced no data rows and was deleted returns True.
        JB02022CV = True
    End Function


End Class
