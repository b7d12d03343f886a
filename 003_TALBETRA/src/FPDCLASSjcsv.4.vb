' Exports one CSV file of joined statistics rows, filtered by NENDO, TCD and an insurer selection,
' and written in code page 932. JB02022CV builds one SELECT over JISKT22 and four companion
' tables, writes a quoted header line, then streams each reader row into one comma-separated line.
' Each line also carries a formatted NENDO, a zero-padded HCD and an HNM looked up from 保険者マスタ.
' The Finally block keeps the shared JISCNT counter in step: it deletes the file when no data row
' was written, and otherwise adds the row count to JISCNT.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class FPDCLASSjcsv
#Region "JB02022CV・保険者別／医療費の状況"
    ''' <summary>
    ''' Returns True once the file is written, or once it is deleted for having no rows. Any failure
    ''' surfaces as an exception rather than a False result. g選択 picks the filter mode: 0 keeps one
    ''' HCD, 1 keeps the rows flagged in 保険者マスタ.
    ''' </summary>
    Public Function JB02022CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it.
        Dim ds As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wstr As String = ""
        ' Counts data rows only, not the header. The Finally block relies on it to decide between
        ' deleting the file and adding to JISCNT.
        Dim cnt As Integer = 0

        ' The SELECT order, the header order and the per-row write order must stay aligned column
        ' for column. Adding or moving a column means editing all three lists.
        strSQL = "SELECT "
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        strSQL &= ",tb1.J0091 As tb1_J0091"
        strSQL &= ",tb1.J0092 As tb1_J0092"
        strSQL &= ",tb1.J0094 As tb1_J0094"
        strSQL &= ",tb1.J0095 As tb1_J0095"
        strSQL &= ",tb1.J4061 As tb1_J4061"
        strSQL &= ",tb1.J0096 As tb1_J0096"
        strSQL &= ",tb1.J4062 As tb1_J4062"
        strSQL &= ",tb1.J0098 As tb1_J0098"
        strSQL &= ",tb1.J4063 As tb1_J4063"
        strSQL &= ",tb1.J0111 As tb1_J0111"
        strSQL &= ",tb1.J0112 As tb1_J0112"
        strSQL &= ",tb1.J0114 As tb1_J0114"
        strSQL &= ",tb1.J0115 As tb1_J0115"
        strSQL &= ",tb1.J4071 As tb1_J4071"
        strSQL &= ",tb1.J0116 As tb1_J0116"
        strSQL &= ",tb1.J4072 As tb1_J4072"
        strSQL &= ",tb1.J0118 As tb1_J0118"
        strSQL &= ",tb1.J4073 As tb1_J4073"


        ' The tb5 block comes straight after the first tb1 block, ahead of tb2. The header and the
        ' row writer follow this same order, not the table-number order.
        strSQL &= ",tb5.J4081 As tb5_J4081"
        strSQL &= ",tb5.J4082 As tb5_J4082"
        strSQL &= ",tb5.J4083 As tb5_J4083"
        strSQL &= ",tb5.J4084 As tb5_J4084"
        strSQL &= ",tb5.J4085 As tb5_J4085"
        strSQL &= ",tb5.J4086 As tb5_J4086"
        strSQL &= ",tb5.J4087 As tb5_J4087"
        strSQL &= ",tb5.J4088 As tb5_J4088"
        strSQL &= ",tb5.J4091 As tb5_J4091"
        strSQL &= ",tb5.J4092 As tb5_J4092"
        strSQL &= ",tb5.J4093 As tb5_J4093"
        strSQL &= ",tb5.J4094 As tb5_J4094"
        strSQL &= ",tb5.J4095 As tb5_J4095"
        strSQL &= ",tb5.J4096 As tb5_J4096"
        strSQL &= ",tb5.J4097 As tb5_J4097"
        strSQL &= ",tb5.J4098 As tb5_J4098"


        strSQL &= ",tb2.J0674 As tb2_J0674"
        strSQL &= ",tb2.J0675 As tb2_J0675"
        strSQL &= ",tb2.J0676 As tb2_J0676"
        strSQL &= ",tb2.J0677 As tb2_J0677"
        strSQL &= ",tb2.J4101 As tb2_J4101"
        strSQL &= ",tb2.J0678 As tb2_J0678"
        strSQL &= ",tb2.J4102 As tb2_J4102"
        strSQL &= ",tb2.J0679 As tb2_J0679"
        strSQL &= ",tb2.J0694 As tb2_J0694"
        strSQL &= ",tb2.J0695 As tb2_J0695"
        strSQL &= ",tb2.J0696 As tb2_J0696"
        strSQL &= ",tb2.J0697 As tb2_J0697"
        strSQL &= ",tb2.J4111 As tb2_J4111"
        strSQL &= ",tb2.J0698 As tb2_J0698"
        strSQL &= ",tb2.J4112 As tb2_J4112"
        strSQL &= ",tb2.J0699 As tb2_J0699"

        strSQL &= ",tb3.J0704 As tb3_J0704"
        strSQL &= ",tb3.J0705 As tb3_J0705"
        strSQL &= ",tb3.J0706 As tb3_J0706"
        strSQL &= ",tb3.J0707 As tb3_J0707"
        strSQL &= ",tb3.J4121 As tb3_J4121"
        strSQL &= ",tb3.J0708 As tb3_J0708"
        strSQL &= ",tb3.J4122 As tb3_J4122"
        strSQL &= ",tb3.J0709 As tb3_J0709"
        strSQL &= ",tb3.J0724 As tb3_J0724"
        strSQL &= ",tb3.J0725 As tb3_J0725"
        strSQL &= ",tb3.J0726 As tb3_J0726"
        strSQL &= ",tb3.J0727 As tb3_J0727"
        strSQL &= ",tb3.J4131 As tb3_J4131"
        strSQL &= ",tb3.J0728 As tb3_J0728"
        strSQL &= ",tb3.J4132 As tb3_J4132"
        strSQL &= ",tb3.J0729 As tb3_J0729"

        strSQL &= ",tb4.J0734 As tb4_J0734"
        strSQL &= ",tb4.J0735 As tb4_J0735"
        strSQL &= ",tb4.J0736 As tb4_J0736"
        strSQL &= ",tb4.J0737 As tb4_J0737"
        strSQL &= ",tb4.J4141 As tb4_J4141"
        strSQL &= ",tb4.J0738 As tb4_J0738"
        strSQL &= ",tb4.J4142 As tb4_J4142"
        strSQL &= ",tb4.J0739 As tb4_J0739"
        strSQL &= ",tb4.J0754 As tb4_J0754"
        strSQL &= ",tb4.J0755 As tb4_J0755"
        strSQL &= ",tb4.J0756 As tb4_J0756"
        strSQL &= ",tb4.J0757 As tb4_J0757"
        strSQL &= ",tb4.J4151 As tb4_J4151"
        strSQL &= ",tb4.J0758 As tb4_J0758"
        strSQL &= ",tb4.J4152 As tb4_J4152"
        strSQL &= ",tb4.J0759 As tb4_J0759"

        ' These two tb1 columns close every CSV line, after the tb4 block.
        strSQL &= ",tb1.J4161 As tb1_J4161"
        strSQL &= ",tb1.J4171 As tb1_J4171"

        ' All joins are inner joins on NENDO, TCD and HCD. A key present in JISKT22 but missing
        ' from any of the other four tables produces no line at all.
        strSQL &= " from JISKT22 As tb1 "
        strSQL &= " inner join JISKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        strSQL &= " inner join JISKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        strSQL &= " inner join JISKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        strSQL &= " inner join JISKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"

        ' NENDO is compared as a quoted string, with single quotes doubled. TCD goes through Val,
        ' so a non-numeric prefecture argument becomes 0 and matches only a TCD of 0.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        strSQL &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' With g選択 = 0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "305", the text becomes "(tb1.HCD=305 and 0=0) or (... and
        ' 0=1)", so only HCD 305 is kept. With g選択 = 1, the first branch reads "1=0" and is dead,
        ' so every HCD whose 保険者マスタ SEL equals 1 is kept. Any other g選択 value makes both branches
        ' false and returns nothing. In every mode, HCD must also lie between 300 and 887
        ' inclusive. An empty pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ gives Val 0, which falls outside that range.
        strSQL &= " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
            " and " & g選択 & "=0" &
            ") or " &
            " ((select SEL from 保険者マスタ" &
            " where TCD=tb1.TCD " &
            " and  HCD=tb1.HCD" &
            ")=1" &
            " and " & g選択 & "=1" &
            ")) and tb1.HCD between 300 and 887 " &
            " and  tb1.NENDO=tb5.NENDO " &
            " and  tb1.TCD=tb5.TCD " &
            " and  tb1.HCD=tb5.HCD "


        ' Rows come out grouped by NENDO, with HCD ascending within each NENDO.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Only a default. Every path that finishes without throwing reaches the final assignment
        ' to True.
        JB02022CV = False
        ' Code page 932 is used for both the header and the data lines. Reading programs must
        ' decode the file with the same code page.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The writer is created before the Try, with append False, so any existing file at pPATH
        ' is overwritten. A failure to open it bypasses the Catch and Finally below.
        Dim Fs2 As New System.IO.StreamWriter(pPATH, False, enc)
        ' Tracks whether the writer still needs closing. It is cleared after the normal close so
        ' that the Finally block does not close the writer a second time.
        Dim Bolfsopen As Boolean = False
        Bolfsopen = True

        Try
            Dim wheader As String
            wheader = ""
            ' The header has 87 fields: three leading labels, then one per selected J column.
            ' Every label is wrapped in double quotes, while the numeric data fields below are
            ' not.
            wheader = wheader & """" & "年度" & """" & ""
            wheader = wheader & "," & """" & "保険者番号" & """" & ""
            wheader = wheader & "," & """" & "保険者名" & """" & ""
            wheader = wheader & "," & """" & "J0091" & """" & ""
            wheader = wheader & "," & """" & "J0092" & """" & ""
            wheader = wheader & "," & """" & "J0094" & """" & ""
            wheader = wheader & "," & """" & "J0095" & """" & ""
            wheader = wheader & "," & """" & "J4061" & """" & ""
            wheader = wheader & "," & """" & "J0096" & """" & ""
            wheader = wheader & "," & """" & "J4062" & """" & ""
            wheader = wheader & "," & """" & "J0098" & """" & ""
            wheader = wheader & "," & """" & "J4063" & """" & ""
            wheader = wheader & "," & """" & "J0111" & """" & ""
            wheader = wheader & "," & """" & "J0112" & """" & ""
            wheader = wheader & "," & """" & "J0114" & """" & ""
            wheader = wheader & "," & """" & "J0115" & """" & ""
            wheader = wheader & "," & """" & "J4071" & """" & ""
            wheader = wheader & "," & """" & "J0116" & """" & ""
            wheader = wheader & "," & """" & "J4072" & """" & ""
            wheader = wheader & "," & """" & "J0118" & """" & ""
            wheader = wheader & "," & """" & "J4073" & """" & ""

            wheader = wheader & "," & """" & "J4081" & """" & ""
            wheader = wheader & "," & """" & "J4082" & """" & ""
            wheader = wheader & "," & """" & "J4083" & """" & ""
            wheader = wheader & "," & """" & "J4084" & """" & ""
            wheader = wheader & "," & """" & "J4085" & """" & ""
            wheader = wheader & "," & """" & "J4086" & """" & ""
            wheader = wheader & "," & """" & "J4087" & """" & ""
            wheader = wheader & "," & """" & "J4088" & """" & ""
            wheader = wheader & "," & """" & "J4091" & """" & ""
            wheader = wheader & "," & """" & "J4092" & """" & ""
            wheader = wheader & "," & """" & "J4093" & """" & ""
            wheader = wheader & "," & """" & "J4094" & """" & ""
            wheader = wheader & "," & """" & "J4095" & """" & ""
            wheader = wheader & "," & """" & "J4096" & """" & ""
            wheader = wheader & "," & """" & "J4097" & """" & ""
            wheader = wheader & "," & """" & "J4098" & """" & ""

            wheader = wheader & "," & """" & "J0674" & """" & ""
            wheader = wheader & "," & """" & "J0675" & """" & ""
            wheader = wheader & "," & """" & "J0676" & """" & ""
            wheader = wheader & "," & """" & "J0677" & """" & ""
            wheader = wheader & "," & """" & "J4101" & """" & ""
            wheader = wheader & "," & """" & "J0678" & """" & ""
            wheader = wheader & "," & """" & "J4102" & """" & ""
            wheader = wheader & "," & """" & "J0679" & """" & ""
            wheader = wheader & "," & """" & "J0694" & """" & ""
            wheader = wheader & "," & """" & "J0695" & """" & ""
            wheader = wheader & "," & """" & "J0696" & """" & ""
            wheader = wheader & "," & """" & "J0697" & """" & ""
            wheader = wheader & "," & """" & "J4111" & """" & ""
            wheader = wheader & "," & """" & "J0698" & """" & ""
            wheader = wheader & "," & """" & "J4112" & """" & ""
            wheader = wheader & "," & """" & "J0699" & """" & ""
            wheader = wheader & "," & """" & "J0704" & """" & ""
            wheader = wheader & "," & """" & "J0705" & """" & ""
            wheader = wheader & "," & """" & "J0706" & """" & ""
            wheader = wheader & "," & """" & "J0707" & """" & ""
            wheader = wheader & "," & """" & "J4121" & """" & ""
            wheader = wheader & "," & """" & "J0708" & """" & ""
            wheader = wheader & "," & """" & "J4122" & """" & ""
            wheader = wheader & "," & """" & "J0709" & """" & ""
            wheader = wheader & "," & """" & "J0724" & """" & ""
            wheader = wheader & "," & """" & "J0725" & """" & ""
            wheader = wheader & "," & """" & "J0726" & """" & ""
            wheader = wheader & "," & """" & "J0727" & """" & ""
            wheader = wheader & "," & """" & "J4131" & """" & ""
            wheader = wheader & "," & """" & "J0728" & """" & ""
            wheader = wheader & "," & """" & "J4132" & """" & ""
            wheader = wheader & "," & """" & "J0729" & """" & ""
            wheader = wheader & "," & """" & "J0734" & """" & ""
            wheader = wheader & "," & """" & "J0735" & """" & ""
            wheader = wheader & "," & """" & "J0736" & """" & ""
            wheader = wheader & "," & """" & "J0737" & """" & ""
            wheader = wheader & "," & """" & "J4141" & """" & ""
            wheader = wheader & "," & """" & "J0738" & """" & ""
            wheader = wheader & "," & """" & "J4142" & """" & ""
            wheader = wheader & "," & """" & "J0739" & """" & ""
            wheader = wheader & "," & """" & "J0754" & """" & ""
            wheader = wheader & "," & """" & "J0755" & """" & ""
            wheader = wheader & "," & """" & "J0756" & """" & ""
            wheader = wheader & "," & """" & "J0757" & """" & ""
            wheader = wheader & "," & """" & "J4151" & """" & ""
            wheader = wheader & "," & """" & "J0758" & """" & ""
            wheader = wheader & "," & """" & "J4152" & """" & ""
            wheader = wheader & "," & """" & "J0759" & """" & ""
            wheader = wheader & "," & """" & "J4161" & """" & ""
            wheader = wheader & "," & """" & "J4171" & """" & ""

            ' The header is written before the query runs, so the file exists even when the query
            ' fails or returns no rows. The Finally block then removes it.
            Fs2.WriteLine(wheader)


            ' The reader stays open while every line is written. Each line also makes two Refer
            ' calls of its own.
            ds = DBJ.ExecuteSql2(strSQL, -1)

            ' When there are no rows the loop is skipped, cnt stays 0, and the Finally block
            ' deletes the header-only file.
            If ds.HasRows Then
                While ds.Read
                    wstr = ""
                    ' NENDO is rendered through GetWareki2 with the pattern "ggJJ年度" and quoted.
                    ' Quotes inside that result are not escaped.
                    wstr &= """" & GetWareki2(ds("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns HCD into a Double, and the "000" format pads it to at least three
                    ' digits: 7 would give "007". Inside the 300–887 filter the value prints as
                    ' is, for example "305".
                    wstr &= "," & Val(ds("tb1_HCD")).ToString("000")
                    ' The HNM for this TCD/HCD pair is quoted with inner quotes doubled, so A"B is
                    ' written as "A""B". An empty lookup result leaves the field empty with no
                    ' quotes, which keeps the field count at 87.
                    wstr &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")), """", """""") & """", "")
                    ' Numeric columns are concatenated as they come from the reader, with no
                    ' quoting or formatting.
                    wstr &= "," & ds("tb1_J0091")
                    wstr &= "," & ds("tb1_J0092")
                    wstr &= "," & ds("tb1_J0094")
                    wstr &= "," & ds("tb1_J0095")
                    wstr &= "," & ds("tb1_J4061")
                    wstr &= "," & ds("tb1_J0096")
                    wstr &= "," & ds("tb1_J4062")
                    wstr &= "," & ds("tb1_J0098")
                    wstr &= "," & ds("tb1_J4063")
                    wstr &= "," & ds("tb1_J0111")
                    wstr &= "," & ds("tb1_J0112")
                    wstr &= "," & ds("tb1_J0114")
                    wstr &= "," & ds("tb1_J0115")
                    wstr &= "," & ds("tb1_J4071")
                    wstr &= "," & ds("tb1_J0116")
                    wstr &= "," & ds("tb1_J4072")
                    wstr &= "," & ds("tb1_J0118")
                    wstr &= "," & ds("tb1_J4073")

                    wstr &= "," & ds("tb5_J4081")
                    wstr &= "," & ds("tb5_J4082")
                    wstr &= "," & ds("tb5_J4083")
                    wstr &= "," & ds("tb5_J4084")
                    wstr &= "," & ds("tb5_J4085")
                    wstr &= "," & ds("tb5_J4086")
                    wstr &= "," & ds("tb5_J4087")
                    wstr &= "," & ds("tb5_J4088")
                    wstr &= "," & ds("tb5_J4091")
                    wstr &= "," & ds("tb5_J4092")
                    wstr &= "," & ds("tb5_J4093")
                    wstr &= "," & ds("tb5_J4094")
                    wstr &= "," & ds("tb5_J4095")
                    wstr &= "," & ds("tb5_J4096")
                    wstr &= "," & ds("tb5_J4097")
                    wstr &= "," & ds("tb5_J4098")

                    wstr &= "," & ds("tb2_J0674")
                    wstr &= "," & ds("tb2_J0675")
                    wstr &= "," & ds("tb2_J0676")
                    wstr &= "," & ds("tb2_J0677")
                    wstr &= "," & ds("tb2_J4101")
                    wstr &= "," & ds("tb2_J0678")
                    wstr &= "," & ds("tb2_J4102")
                    wstr &= "," & ds("tb2_J0679")
                    wstr &= "," & ds("tb2_J0694")
                    wstr &= "," & ds("tb2_J0695")
                    wstr &= "," & ds("tb2_J0696")
                    wstr &= "," & ds("tb2_J0697")
                    wstr &= "," & ds("tb2_J4111")
                    wstr &= "," & ds("tb2_J0698")
                    wstr &= "," & ds("tb2_J4112")
                    wstr &= "," & ds("tb2_J0699")

                    wstr &= "," & ds("tb3_J0704")
                    wstr &= "," & ds("tb3_J0705")
                    wstr &= "," & ds("tb3_J0706")
                    wstr &= "," & ds("tb3_J0707")
                    wstr &= "," & ds("tb3_J4121")
                    wstr &= "," & ds("tb3_J0708")
                    wstr &= "," & ds("tb3_J4122")
                    wstr &= "," & ds("tb3_J0709")
                    wstr &= "," & ds("tb3_J0724")
                    wstr &= "," & ds("tb3_J0725")
                    wstr &= "," & ds("tb3_J0726")
                    wstr &= "," & ds("tb3_J0727")
                    wstr &= "," & ds("tb3_J4131")
                    wstr &= "," & ds("tb3_J0728")
                    wstr &= "," & ds("tb3_J4132")
                    wstr &= "," & ds("tb3_J0729")

                    wstr &= "," & ds("tb4_J0734")
                    wstr &= "," & ds("tb4_J0735")
                    wstr &= "," & ds("tb4_J0736")
                    wstr &= "," & ds("tb4_J0737")
                    wstr &= "," & ds("tb4_J4141")
                    wstr &= "," & ds("tb4_J0738")
                    wstr &= "," & ds("tb4_J4142")
                    wstr &= "," & ds("tb4_J0739")
                    wstr &= "," & ds("tb4_J0754")
                    wstr &= "," & ds("tb4_J0755")
                    wstr &= "," & ds("tb4_J0756")
                    wstr &= "," & ds("tb4_J0757")
                    wstr &= "," & ds("tb4_J4151")
                    wstr &= "," & ds("tb4_J0758")
                    wstr &= "," & ds("tb4_J4152")
                    wstr &= "," & ds("tb4_J0759")

                    wstr &= "," & ds("tb1_J4161")
                    wstr &= "," & ds("tb1_J4171")


                    ' CNM_CUT is applied to data lines only. The header line above is written
                    ' unchanged.
                    Fs2.WriteLine(CNM_CUT(wstr))
                    cnt += 1
                End While
            End If
            ' Closing here flushes the buffered writes. Clearing the flag afterwards stops Finally
            ' from closing the writer again.
            Fs2.Close()
            Bolfsopen = False
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner one. Finally still runs before the exception leaves.
            Throw New Exception("JB02022CV " & ex.Message, ex)
        Finally
            ' Reached only when an exception skipped the normal close, so the file is released
            ' before any delete.
            If Bolfsopen = True Then
                Fs2.Close()
            End If
            ' The delete and count logic runs on failure too. A failure before the first row
            ' deletes the file. A failure after n rows keeps a partial file and still adds n to
            ' JISCNT. For example, 12 rows followed by an error leaves 12 lines plus the header,
            ' and JISCNT grows by 12.
            If cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + cnt
            End If
            ' The reader exists only if ExecuteSql2 returned before any failure.
            If ds IsNot Nothing Then ds.Dispose()
        End Try

        ' Reached only without an exception, including the case where the file was deleted for
        ' having no rows. Callers must check JISCNT or the file to tell those cases apart.
        JB02022CV = True
    End Function
#End Region

End Class
