' Exports one Shift-JIS CSV file for a year and prefecture. The file has a quoted header line and
' then one line per insurer, built from five tables that are joined on year, prefecture and
' insurer. The query text and the header are built first. The header is written, the reader from
' dbj.ExecuteSql2 is walked row by row, and each row is formatted into a line. The Finally block
' decides what happens to the file: it is deleted when no data line was written or the normal
' close was not reached, and otherwise the line count is added to BETCNT. Option Strict Off is
' what lets the late-bound reader values be compared and concatenated directly below.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.IO
Imports System.Data.Odbc

Partial Public Class ClsCsvB2

#Region "提供データ（CSV）：交通費（電表横）"

    '****************************************************************************
    '交通費（電表横）の提供データ（CSV）を作成する　　'*20190805　2年目ソース
    '****************************************************************************
    Public Function HB02022CV(ByVal g選択 As Integer,
                        ByVal pPATH As String,
                        ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                        ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Builds one Shift-JIS CSV at pPATH for year pﾈﾝﾄﾞ and prefecture pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with one
        ' line per insurer.
        Dim bln As Boolean
        ' Declared outside the Try so the Finally block can dispose a reader that is still open
        ' when reading or formatting fails part way through.
        Dim dbSELECT As OdbcDataReader = Nothing
        ' The year is embedded between single quotes with any quote doubled. The prefecture and
        ' insurer numbers pass through Val and go into the text as plain numbers.
        Dim strSELECT As String = ""  'ODBC

        ' Holds one CSV line at a time and is emptied at the start of every row.
        Dim strValue2 As String = ""
        ' Stays True from the moment the writer opens until the normal close near the end of the
        ' Try.
        Dim sw As Boolean = False
        ' Data lines written so far. After a successful run this total is added to BETCNT.
        Dim intRCNT As Integer = 0

        '01.SELECT

        strSELECT = ""
        ' Every column gets an alias prefixed with its table alias, such as tb1_H0091. The row
        ' builder reads values by these alias names, so a rename here must be matched there.
        strSELECT = strSELECT & "SELECT "
        strSELECT = strSELECT & " tb1.TCD As tb1_TCD"
        strSELECT = strSELECT & ",tb1.NENDO As tb1_NENDO"
        strSELECT = strSELECT & ",tb1.HCD As tb1_HCD"

        '-----HENKT22
        strSELECT = strSELECT & ",tb1.H0091 As tb1_H0091"
        ' The order of columns in the SELECT has no effect on the file. Only the order in which
        ' the row builder appends the aliases decides the CSV column order.
        strSELECT = strSELECT & ",tb1.H0092 As tb1_H0092"
        strSELECT = strSELECT & ",tb1.H0094 As tb1_H0094"
        strSELECT = strSELECT & ",tb1.H0095 As tb1_H0095"
        ' Columns from tb5 (HENKT225) sit between the tb1 columns here so that the SELECT follows
        ' the same sequence as the CSV.
        strSELECT = strSELECT & ",tb5.H1061 As tb5_H1061"
        strSELECT = strSELECT & ",tb1.H0096 As tb1_H0096"
        strSELECT = strSELECT & ",tb5.H1062 As tb5_H1062"
        strSELECT = strSELECT & ",tb1.H0098 As tb1_H0098"
        strSELECT = strSELECT & ",tb5.H1063 As tb5_H1063"

        strSELECT = strSELECT & ",tb1.H0111 As tb1_H0111"
        strSELECT = strSELECT & ",tb1.H0112 As tb1_H0112"
        strSELECT = strSELECT & ",tb1.H0114 As tb1_H0114"
        strSELECT = strSELECT & ",tb1.H0115 As tb1_H0115"
        strSELECT = strSELECT & ",tb5.H1071 As tb5_H1071"
        strSELECT = strSELECT & ",tb1.H0116 As tb1_H0116"
        strSELECT = strSELECT & ",tb5.H1072 As tb5_H1072"
        strSELECT = strSELECT & ",tb1.H0118 As tb1_H0118"
        strSELECT = strSELECT & ",tb5.H1073 As tb5_H1073"
        ' H1081 to H1088 and H1091 to H1098 make sixteen tb5 columns, which finish the HENKT22
        ' part of the line.
        strSELECT = strSELECT & ",tb5.H1081 As tb5_H1081"
        strSELECT = strSELECT & ",tb5.H1082 As tb5_H1082"
        strSELECT = strSELECT & ",tb5.H1083 As tb5_H1083"
        strSELECT = strSELECT & ",tb5.H1084 As tb5_H1084"
        strSELECT = strSELECT & ",tb5.H1085 As tb5_H1085"
        strSELECT = strSELECT & ",tb5.H1086 As tb5_H1086"
        strSELECT = strSELECT & ",tb5.H1087 As tb5_H1087"
        strSELECT = strSELECT & ",tb5.H1088 As tb5_H1088"
        strSELECT = strSELECT & ",tb5.H1091 As tb5_H1091"
        strSELECT = strSELECT & ",tb5.H1092 As tb5_H1092"
        strSELECT = strSELECT & ",tb5.H1093 As tb5_H1093"
        strSELECT = strSELECT & ",tb5.H1094 As tb5_H1094"
        strSELECT = strSELECT & ",tb5.H1095 As tb5_H1095"
        strSELECT = strSELECT & ",tb5.H1096 As tb5_H1096"
        strSELECT = strSELECT & ",tb5.H1097 As tb5_H1097"
        strSELECT = strSELECT & ",tb5.H1098 As tb5_H1098"

        '-----HENKT222
        strSELECT = strSELECT & ",tb2.H0674 As tb2_H0674"
        ' Each of HENKT222, HENKT223 and HENKT224 supplies two groups of eight columns with the
        ' same shape: four H06xx/H07xx values, one H11x1, one more, one H11x2, then the last.
        strSELECT = strSELECT & ",tb2.H0675 As tb2_H0675"
        strSELECT = strSELECT & ",tb2.H0676 As tb2_H0676"
        strSELECT = strSELECT & ",tb2.H0677 As tb2_H0677"
        strSELECT = strSELECT & ",tb2.H1101 As tb2_H1101"
        strSELECT = strSELECT & ",tb2.H0678 As tb2_H0678"
        strSELECT = strSELECT & ",tb2.H1102 As tb2_H1102"
        strSELECT = strSELECT & ",tb2.H0679 As tb2_H0679"

        ' Second group of eight from HENKT222, using the same shape as the group above.
        strSELECT = strSELECT & ",tb2.H0694 As tb2_H0694"
        strSELECT = strSELECT & ",tb2.H0695 As tb2_H0695"
        strSELECT = strSELECT & ",tb2.H0696 As tb2_H0696"
        strSELECT = strSELECT & ",tb2.H0697 As tb2_H0697"
        strSELECT = strSELECT & ",tb2.H1111 As tb2_H1111"
        strSELECT = strSELECT & ",tb2.H0698 As tb2_H0698"
        strSELECT = strSELECT & ",tb2.H1112 As tb2_H1112"
        strSELECT = strSELECT & ",tb2.H0699 As tb2_H0699"

        '-----HENKT223
        strSELECT = strSELECT & ",tb3.H0704 As tb3_H0704"
        ' HENKT223 repeats the eight-column shape twice, at H0704 to H0709 and at H0724 to H0729.
        strSELECT = strSELECT & ",tb3.H0705 As tb3_H0705"
        strSELECT = strSELECT & ",tb3.H0706 As tb3_H0706"
        strSELECT = strSELECT & ",tb3.H0707 As tb3_H0707"
        strSELECT = strSELECT & ",tb3.H1121 As tb3_H1121"
        strSELECT = strSELECT & ",tb3.H0708 As tb3_H0708"
        strSELECT = strSELECT & ",tb3.H1122 As tb3_H1122"
        strSELECT = strSELECT & ",tb3.H0709 As tb3_H0709"

        strSELECT = strSELECT & ",tb3.H0724 As tb3_H0724"
        strSELECT = strSELECT & ",tb3.H0725 As tb3_H0725"
        strSELECT = strSELECT & ",tb3.H0726 As tb3_H0726"
        strSELECT = strSELECT & ",tb3.H0727 As tb3_H0727"
        strSELECT = strSELECT & ",tb3.H1131 As tb3_H1131"
        strSELECT = strSELECT & ",tb3.H0728 As tb3_H0728"
        strSELECT = strSELECT & ",tb3.H1132 As tb3_H1132"
        strSELECT = strSELECT & ",tb3.H0729 As tb3_H0729"

        '-----HENKT224
        strSELECT = strSELECT & ",tb4.H0734 As tb4_H0734"
        ' HENKT224 follows the same pattern, at H0734 to H0739 and at H0754 to H0759.
        strSELECT = strSELECT & ",tb4.H0735 As tb4_H0735"
        strSELECT = strSELECT & ",tb4.H0736 As tb4_H0736"
        strSELECT = strSELECT & ",tb4.H0737 As tb4_H0737"
        strSELECT = strSELECT & ",tb4.H1141 As tb4_H1141"
        strSELECT = strSELECT & ",tb4.H0738 As tb4_H0738"
        strSELECT = strSELECT & ",tb4.H1142 As tb4_H1142"
        strSELECT = strSELECT & ",tb4.H0739 As tb4_H0739"

        strSELECT = strSELECT & ",tb4.H0754 As tb4_H0754"
        strSELECT = strSELECT & ",tb4.H0755 As tb4_H0755"
        strSELECT = strSELECT & ",tb4.H0756 As tb4_H0756"
        strSELECT = strSELECT & ",tb4.H0757 As tb4_H0757"
        strSELECT = strSELECT & ",tb4.H1151 As tb4_H1151"
        strSELECT = strSELECT & ",tb4.H0758 As tb4_H0758"
        strSELECT = strSELECT & ",tb4.H1152 As tb4_H1152"
        strSELECT = strSELECT & ",tb4.H0759 As tb4_H0759"


        ' The last two fields of each line come from tb5 again, after the three eight-column
        ' blocks.
        strSELECT = strSELECT & ",tb5.H1161 As tb5_H1161"
        strSELECT = strSELECT & ",tb5.H1171 As tb5_H1171"

        ' HENKT22 is the driving table. Its NENDO, TCD and HCD feed the filter, the ordering and
        ' the insurer-name lookup.
        strSELECT = strSELECT & " from HENKT22 As tb1 "
        ' Because these are inner joins, an insurer is exported only when all five tables hold a
        ' row for the same year, prefecture and insurer.
        strSELECT = strSELECT & " inner join HENKT222 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        strSELECT = strSELECT & " inner join HENKT223 As tb3 On tb1.NENDO =  tb3.NENDO And tb1.TCD =  tb3.TCD And tb1.HCD =  tb3.HCD"
        strSELECT = strSELECT & " inner join HENKT224 As tb4 On tb1.NENDO =  tb4.NENDO And tb1.TCD =  tb4.TCD And tb1.HCD =  tb4.HCD"
        strSELECT = strSELECT & " inner join HENKT225 As tb5 On tb1.NENDO =  tb5.NENDO And tb1.TCD =  tb5.TCD And tb1.HCD =  tb5.HCD"
        ' With g選択 = 0, only the insurer given by pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With g選択 = 1, every
        ' insurer whose SEL in 保険者マスタ is 1 is selected. Any other value matches no rows, which
        ' leaves a header-only file that is then deleted. Val reads only a leading number, so
        ' non-numeric prefecture or insurer input becomes 0. Only insurer numbers 300 to 887 are
        ' exported.
        strSELECT = strSELECT & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and " & g選択 & "=0) or  ((select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and " & g選択 & "=1)) and tb1.HCD between 300 and 887  and  tb1.NENDO=tb5.NENDO  and  tb1.TCD=tb5.TCD  and  tb1.HCD=tb5.HCD "
        ' Rows come out by year, then by insurer number, which fixes the line order in the file.
        strSELECT = strSELECT & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Cleared here and set True only at EXITSUB, so the function never returns False.
        bln = False

        '--------------------保存ファイルオープン

        '出力ファイル設定

        'SJIS（Shift-JIS）コードで書く
        Dim enc As Encoding =
            System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so an error here propagates unwrapped and bypasses
        ' the Finally block. Passing False overwrites any existing file at pPATH.
        Dim sw1 As New StreamWriter(pPATH, False, enc)
        ' Marks the writer as open so the Finally block closes it if anything below throws.
        sw = True


        ' Everything that touches the open file or the reader runs inside this Try, so the Finally
        ' block can always clean up.
        Try
            '------------項目名セット

            'CSV
            Dim strHEAD As String = ""
            '-----HENKT22
            strHEAD = strHEAD & """" & "年度" & """"
            ' The header order must match the value order built for each row: year, insurer
            ' number, insurer name, then the same H-columns in the same sequence. Adding or moving
            ' a column means changing the SELECT, this header and the row builder together.
            strHEAD = strHEAD & ",""" & "保険者番号" & """"
            ' Header names are always double-quoted. In data lines only the year and a non-empty
            ' insurer name are quoted, and the numeric values go in bare.
            strHEAD = strHEAD & ",""" & "保険者名" & """"

            ' Field count check: 3 leading fields plus 34 HENKT22 fields, three blocks of 16 and 2
            ' trailing fields, which makes 87 fields per line. The header and every data line must
            ' agree on this.
            strHEAD = strHEAD & ",""" & "H0091" & """"
            strHEAD = strHEAD & ",""" & "H0092" & """"
            strHEAD = strHEAD & ",""" & "H0094" & """"
            strHEAD = strHEAD & ",""" & "H0095" & """"
            strHEAD = strHEAD & ",""" & "H1061" & """"
            strHEAD = strHEAD & ",""" & "H0096" & """"
            strHEAD = strHEAD & ",""" & "H1062" & """"
            strHEAD = strHEAD & ",""" & "H0098" & """"
            strHEAD = strHEAD & ",""" & "H1063" & """"

            strHEAD = strHEAD & ",""" & "H0111" & """"
            strHEAD = strHEAD & ",""" & "H0112" & """"
            strHEAD = strHEAD & ",""" & "H0114" & """"
            strHEAD = strHEAD & ",""" & "H0115" & """"
            strHEAD = strHEAD & ",""" & "H1071" & """"
            strHEAD = strHEAD & ",""" & "H0116" & """"
            strHEAD = strHEAD & ",""" & "H1072" & """"
            strHEAD = strHEAD & ",""" & "H0118" & """"
            strHEAD = strHEAD & ",""" & "H1073" & """"
            'H1081～1098
            strHEAD = strHEAD & ",""" & "H1081" & """"
            strHEAD = strHEAD & ",""" & "H1082" & """"
            strHEAD = strHEAD & ",""" & "H1083" & """"
            strHEAD = strHEAD & ",""" & "H1084" & """"
            strHEAD = strHEAD & ",""" & "H1085" & """"
            strHEAD = strHEAD & ",""" & "H1086" & """"
            strHEAD = strHEAD & ",""" & "H1087" & """"
            strHEAD = strHEAD & ",""" & "H1088" & """"
            strHEAD = strHEAD & ",""" & "H1091" & """"
            strHEAD = strHEAD & ",""" & "H1092" & """"
            strHEAD = strHEAD & ",""" & "H1093" & """"
            strHEAD = strHEAD & ",""" & "H1094" & """"
            strHEAD = strHEAD & ",""" & "H1095" & """"
            strHEAD = strHEAD & ",""" & "H1096" & """"
            strHEAD = strHEAD & ",""" & "H1097" & """"
            strHEAD = strHEAD & ",""" & "H1098" & """"

            '-----HENKT222
            strHEAD = strHEAD & ",""" & "H0674" & """"
            strHEAD = strHEAD & ",""" & "H0675" & """"
            strHEAD = strHEAD & ",""" & "H0676" & """"
            strHEAD = strHEAD & ",""" & "H0677" & """"
            strHEAD = strHEAD & ",""" & "H1101" & """"
            strHEAD = strHEAD & ",""" & "H0678" & """"
            strHEAD = strHEAD & ",""" & "H1102" & """"
            strHEAD = strHEAD & ",""" & "H0679" & """"

            strHEAD = strHEAD & ",""" & "H0694" & """"
            strHEAD = strHEAD & ",""" & "H0695" & """"
            strHEAD = strHEAD & ",""" & "H0696" & """"
            strHEAD = strHEAD & ",""" & "H0697" & """"
            strHEAD = strHEAD & ",""" & "H1111" & """"
            strHEAD = strHEAD & ",""" & "H0698" & """"
            strHEAD = strHEAD & ",""" & "H1112" & """"
            strHEAD = strHEAD & ",""" & "H0699" & """"

            '-----HENKT223
            strHEAD = strHEAD & ",""" & "H0704" & """"
            strHEAD = strHEAD & ",""" & "H0705" & """"
            strHEAD = strHEAD & ",""" & "H0706" & """"
            strHEAD = strHEAD & ",""" & "H0707" & """"
            strHEAD = strHEAD & ",""" & "H1121" & """"
            strHEAD = strHEAD & ",""" & "H0708" & """"
            strHEAD = strHEAD & ",""" & "H1122" & """"
            strHEAD = strHEAD & ",""" & "H0709" & """"

            strHEAD = strHEAD & ",""" & "H0724" & """"
            strHEAD = strHEAD & ",""" & "H0725" & """"
            strHEAD = strHEAD & ",""" & "H0726" & """"
            strHEAD = strHEAD & ",""" & "H0727" & """"
            strHEAD = strHEAD & ",""" & "H1131" & """"
            strHEAD = strHEAD & ",""" & "H0728" & """"
            strHEAD = strHEAD & ",""" & "H1132" & """"
            strHEAD = strHEAD & ",""" & "H0729" & """"

            '-----HENKT224
            strHEAD = strHEAD & ",""" & "H0734" & """"
            strHEAD = strHEAD & ",""" & "H0735" & """"
            strHEAD = strHEAD & ",""" & "H0736" & """"
            strHEAD = strHEAD & ",""" & "H0737" & """"
            strHEAD = strHEAD & ",""" & "H1141" & """"
            strHEAD = strHEAD & ",""" & "H0738" & """"
            strHEAD = strHEAD & ",""" & "H1142" & """"
            strHEAD = strHEAD & ",""" & "H0739" & """"

            strHEAD = strHEAD & ",""" & "H0754" & """"
            strHEAD = strHEAD & ",""" & "H0755" & """"
            strHEAD = strHEAD & ",""" & "H0756" & """"
            strHEAD = strHEAD & ",""" & "H0757" & """"
            strHEAD = strHEAD & ",""" & "H1151" & """"
            strHEAD = strHEAD & ",""" & "H0758" & """"
            strHEAD = strHEAD & ",""" & "H1152" & """"
            strHEAD = strHEAD & ",""" & "H0759" & """"

            ' The last two header names match the two trailing tb5 columns appended at the end of
            ' each row.
            strHEAD = strHEAD & ",""" & "H1161" & """"
            strHEAD = strHEAD & ",""" & "H1171" & """"

            ' The header is written before the query runs, so a query returning nothing still
            ' creates a file first; the Finally block then removes it.
            sw1.WriteLine(strHEAD)

            '-------------------

            dbSELECT = dbj.ExecuteSql2(strSELECT, -1)

            ' With no rows the loop is skipped and intRCNT stays 0. The Finally block then deletes
            ' the header-only file.
            If dbSELECT.HasRows Then
                ' Each Read moves to the next insurer in NENDO, then HCD, order. The loop ends
                ' when Read returns False.
                While dbSELECT.Read = True

                    ' Emptied so the new line does not carry over text from the previous insurer.
                    strValue2 = ""

                    '年度
                    If dbSELECT.Item("tb1_NENDO") = "2019/01/01" Then
                        ' When the stored year value compares equal to "2019/01/01", five months
                        ' are added before conversion, so GetWareki2 receives the string form of
                        ' 2019/06/01 instead. The result is quoted and formatted with the pattern
                        ' ggJJ年度.
                        strValue2 = strValue2 & """" &
                        GetWareki2(CStr(DateAdd("M", 5, dbSELECT.Item("tb1_NENDO"))), "ggJJ年度") & """"
                    Else
                        ' Every other year is handed to GetWareki2 in its plain string form, with
                        ' no shift.
                        strValue2 = strValue2 & """" &
                            GetWareki2(CStr(dbSELECT.Item("tb1_NENDO")), "ggJJ年度") & """"
                    End If

                    '保険者番号
                    strValue2 = strValue2 & "," & Val(dbSELECT.Item("tb1_HCD")).ToString("000")
                    '保険者名
                    strValue2 = strValue2 & "," & If(Not IsDBNull(Refer("保険者マスタ", "HNM", "TCD=" & dbSELECT.Item("tb1_TCD") & " AND " & "HCD" & "=" & dbSELECT.Item("tb1_HCD"))),
                            If(Refer("保険者マスタ", "HNM", "TCD=" & dbSELECT.Item("tb1_TCD") & " AND " & "HCD" & "=" & dbSELECT.Item("tb1_HCD")) <> "",
                               """" & Refer("保険者マスタ", "HNM", "TCD=" & dbSELECT.Item("tb1_TCD") & " AND " & "HCD" & "=" & dbSELECT.Item("tb1_HCD")) & """", ""), "")

                    '-----HENKT22
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0091")
                    ' Just above, the insurer number is written as Val(HCD) formatted "000", for
                    ' example 301 becomes "301". The name is looked up in 保険者マスタ by TCD and HCD.
                    ' It is quoted when it is neither DBNull nor empty, and otherwise left as an
                    ' empty field. From here on, every H value is appended unquoted in its default
                    ' string form, in the header's order.
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0092")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0094")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0095")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1061")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0096")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1062")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0098")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1063")

                    ' Second HENKT22 group of nine, mixing tb1 and tb5 columns in the same way as
                    ' the first group.
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0111")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0112")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0114")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0115")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1071")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0116")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1072")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb1_H0118")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1073")

                    ' The sixteen tb5 values H1081 to H1098, in the same order as their header
                    ' names.
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1081")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1082")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1083")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1084")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1085")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1086")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1087")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1088")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1091")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1092")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1093")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1094")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1095")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1096")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1097")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1098")

                    '-----HENKT222
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0674")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0675")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0676")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0677")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H1101")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0678")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H1102")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0679")

                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0694")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0695")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0696")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0697")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H1111")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0698")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H1112")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb2_H0699")

                    '-----HENKT223
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0704")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0705")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0706")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0707")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H1121")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0708")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H1122")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0709")

                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0724")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0725")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0726")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0727")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H1131")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0728")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H1132")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb3_H0729")

                    '-----HENKT224
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0734")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0735")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0736")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0737")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H1141")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0738")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H1142")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0739")

                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0754")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0755")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0756")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0757")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H1151")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0758")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H1152")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb4_H0759")

                    ' Trailing tb5 values. A line that is complete at this point has 87
                    ' comma-separated fields.
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1161")
                    strValue2 = strValue2 & "," & dbSELECT.Item("tb5_H1171")

                    ' Each data line passes through CNM_CUT before it is written, while the header
                    ' is written without it.
                    sw1.WriteLine(CNM_CUT(strValue2))
                    ' Counts data lines only, not the header, so an empty result stays at 0 and
                    ' triggers the delete.
                    intRCNT = intRCNT + 1
                End While
            End If

            ' The reader is released before the writer closes. Setting it to Nothing stops the
            ' Finally block from disposing it again.
            dbSELECT.Dispose()
            dbSELECT = Nothing

            ' Closing flushes the buffered Shift-JIS text to pPATH.
            sw1.Close()
            ' Cleared after the normal close so the Finally block does not close the writer a
            ' second time.
            sw = False

            ' Leaving the Try this way still runs the Finally block before control reaches
            ' EXITSUB.
            GoTo EXITSUB

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException. The Finally block still runs, closing the writer and deleting the
            ' partial file.
            Throw New Exception("HB02022CV" + " " + ex.Message, ex)
        Finally
            ' On the normal path the reader is already Nothing. This branch only acts when an
            ' exception left the reader open.
            If dbSELECT IsNot Nothing Then
                dbSELECT.Dispose()
                dbSELECT = Nothing
            End If
            ' wErr keeps the value of sw from before the close below. True means control left the
            ' Try before the normal close, so the run is treated as failed.
            Dim wErr As Boolean = sw
            ' Closes the writer on the failure path so the file handle is released before the
            ' delete that follows.
            If sw = True Then
                sw1.Close()

            End If

            '件数ゼロならファイル消す
            If (intRCNT = 0 Or wErr) And (System.IO.File.Exists(pPATH)) Then
                ' For example, zero rows deletes the header-only file and leaves BETCNT as it was,
                ' while three rows with a normal close keep the file and raise BETCNT by 3. On
                ' failure the file is deleted and the exception from the Catch still propagates.
                System.IO.File.Delete(pPATH)
            ElseIf Not wErr Then
                'ファイル件数
                BETCNT = BETCNT + intRCNT

            End If
        End Try

' Reached after the Finally block through the GoTo on the success path. When the Catch rethrows,
' control never arrives here.
EXITSUB:
        ' Returns True on every normal completion. Failures reach the caller only as exceptions,
        ' never as False.
        bln = True
        ' True only signals that the file step finished. The caller has to check the file or
        ' BETCNT to know whether any line was exported.
        Return bln

    End Function


#End Region

End Class
