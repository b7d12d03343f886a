' Reads yearly figures from JISY0833 for one prefecture, and optionally for one insurer. It writes
' them to a text file in code page 932 as fixed-width records. DJOY07036 first builds a SELECT
' whose aliased columns are later read back by name, then creates the output file and runs the
' query through dbj.ExecuteSql2. Each returned row becomes three lines marked 01, 02 and 03, each
' 1024 characters plus CRLF when every value fits its field width. The class-level counter OUTCNT
' counts rows written in this call; when it stays at zero the file is deleted, otherwise it is
' added to JISCNT. Any failure is rethrown with the method name in front of its message.
Imports System.Net.Mail
Imports System.Web

Partial Public Class FPDCLASSjH30

    '**************************************************************************
    '　機能：JISY0833からデータを取得しファイルに出力する
    '　引数：1)開始年度,終了年度    IN
    '      ：2)gPATH             出力ファイル
    '　戻値：True-正常終了（異常時は例外）
    '**************************************************************************
    Public Function DJOY07036(g開始年度 As String, g終了年度 As String, gPATH As String, _
                                         gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened before
        ' disposing it. If the file cannot be created, the query never runs and the reader stays
        ' Nothing.
        Dim MyReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Collects the SQL text piece by piece. The column list, the WHERE clause and the ORDER BY
        ' must be appended in this order to form one valid statement.
        Dim mySelect As String = ""
        ' Holds the output text for one source row. It is reset at the start of each row and
        ' filled with all three records before a single Write.
        Dim strSelect As String = ""

        ' The statement is assembled as plain text and sent as one string, so spacing between the
        ' pieces matters. Each appended piece starts with a space or a comma.
        mySelect = "select "
        ' Every column gets a tb1_ alias, and the formatting code below reads values only by those
        ' aliases. A column dropped or renamed here makes the matching MyReader lookup fail at run
        ' time, not at compile time.
        mySelect = mySelect & " tb1.NENDO as tb1_NENDO"

        ' TCD and HCD are read back for the insurer master lookups and for the header of every
        ' record. The header uses their Val-converted, zero-padded forms.
        mySelect = mySelect & ",tb1.TCD as tb1_TCD"

        mySelect = mySelect & ",tb1.HCD as tb1_HCD"

        mySelect = mySelect & ",tb1.NENDO  as tb1_NENDO "

        ' The order of columns in this list does not decide the output layout. The field order in
        ' each record is fixed by the sequence of strSelect appends further down. J0011 through
        ' J0062 feed record 01.
        mySelect = mySelect & ",tb1.J0011 as tb1_J0011"  '医療被保険者数(前期)
        mySelect = mySelect & ",tb1.J0012 as tb1_J0012"  '介護被保険者数　第1号(前期)
        mySelect = mySelect & ",tb1.J0013 as tb1_J0013"  '介護被保険者数　第2号(前期)
        mySelect = mySelect & ",tb1.J0015 as tb1_J0015"

        mySelect = mySelect & ",tb1.J0016 as tb1_J0016"
        mySelect = mySelect & ",tb1.J0017 as tb1_J0017"
        mySelect = mySelect & ",tb1.J0018 as tb1_J0018"  '調整保険料額　第２号(前期)
        mySelect = mySelect & ",tb1.J0019 as tb1_J0019"

        mySelect = mySelect & ",tb1.J0021 as tb1_J0021"  '政令月額地域　一般分所属被保険者数(前期)
        mySelect = mySelect & ",tb1.J0022 as tb1_J0022"  '政令月額地域　退職分所属被保険者数(前期)
        mySelect = mySelect & ",tb1.J0023 as tb1_J0023"  '政令月額地域　一般分１号分保険料額(前期)
        mySelect = mySelect & ",tb1.J0025 as tb1_J0025"  '政令月額地域　一般分２号分保険料額(前期)

        mySelect = mySelect & ",tb1.J0026 as tb1_J0026"  '政令月額地域　一般分後期分保険料額(前期)
        mySelect = mySelect & ",tb1.J0027 as tb1_J0027"  '政令月額地域　退職分１号分保険料額(前期)
        mySelect = mySelect & ",tb1.J0028 as tb1_J0028"  '政令月額地域　退職分２号分保険料額(前期)
        mySelect = mySelect & ",tb1.J0029 as tb1_J0029"

        mySelect = mySelect & ",tb1.J0031 as tb1_J0031"  '所得割総被保険者数(前期)
        mySelect = mySelect & ",tb1.J0032 as tb1_J0032"  '所得割額(前期)
        mySelect = mySelect & ",tb1.J0033 as tb1_J0033"  '介護納付金課税所得額(前期)
        mySelect = mySelect & ",tb1.J0035 as tb1_J0035"  '所得に係る所得割額(前期)

        mySelect = mySelect & ",tb1.J0036 as tb1_J0036"  '所得に係る所得割額　繰入額(前期)
        mySelect = mySelect & ",tb1.J0037 as tb1_J0037"  '所得に係る所得割額　算定額(前期)
        mySelect = mySelect & ",tb1.J0038 as tb1_J0038"  '資産に係る所得割額(前期)
        mySelect = mySelect & ",tb1.J0039 as tb1_J0039"  '資産に係る所得割額　繰入額(前期)

        mySelect = mySelect & ",tb1.J0041 as tb1_J0041"  '資産に係る所得割額　算定額(前期)
        mySelect = mySelect & ",tb1.J0042 as tb1_J0042"  '旧被扶養者の所得割額(前期)
        mySelect = mySelect & ",tb1.J0043 as tb1_J0043"  '年金所得に係る課税標準額(前期)
        mySelect = mySelect & ",tb1.J0045 as tb1_J0045"  '年金所得に係る所得割額(前期)

        mySelect = mySelect & ",tb1.J0046 as tb1_J0046"  '年金所得に係る所得割額　繰入額(前期)
        mySelect = mySelect & ",tb1.J0047 as tb1_J0047"  '年金所得に係る所得割額　算定額(前期)
        mySelect = mySelect & ",tb1.J0048 as tb1_J0048"  '資産に係る所得割額(前期)
        mySelect = mySelect & ",tb1.J0049 as tb1_J0049"  '資産に係る所得割額　繰入額(前期)

        mySelect = mySelect & ",tb1.J0051 as tb1_J0051"  '資産に係る所得割額　算定額(前期)
        mySelect = mySelect & ",tb1.J0052 as tb1_J0052"  '旧被扶養者の所得割額(前期)
        mySelect = mySelect & ",tb1.J0053 as tb1_J0053"  '軽減額(前期)
        mySelect = mySelect & ",tb1.J0055 as tb1_J0055"  '軽減額　繰入額(前期)

        mySelect = mySelect & ",tb1.J0056 as tb1_J0056"  '軽減額　算定額(前期)
        mySelect = mySelect & ",tb1.J0057 as tb1_J0057"  '低所得者数(前期)
        mySelect = mySelect & ",tb1.J0058 as tb1_J0058"  '低所得者均等割額(前期)
        mySelect = mySelect & ",tb1.J0059 as tb1_J0059"  '低所得者平等割額(前期)

        mySelect = mySelect & ",tb1.J0061 as tb1_J0061"  '減免額(前期)
        mySelect = mySelect & ",tb1.J0062 as tb1_J0062"  '減免額　繰入額(前期)

        ' J0071 through J0122 feed record 02, in the order they are appended there.
        mySelect = mySelect & ",tb1.J0071 as tb1_J0071"  '普通徴収(収納額　納期内・特別徴収分)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0072 as tb1_J0072"  '普通徴収(収納額　納期後・特別徴収分)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0073 as tb1_J0073"  '普通徴収(収納額　計・特別徴収分)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0075 as tb1_J0075"  '普通徴収(収納額　納期内・普通徴収分)（後期分)(前期)

        mySelect = mySelect & ",tb1.J0076 as tb1_J0076"  '普通徴収(収納額　納期後・普通徴収分)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0078 as tb1_J0078"  '普通徴収(収納額　計・普通徴収分)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0079 as tb1_J0079"  '普通徴収(収納額　総計)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0081 as tb1_J0081"  '普通徴収(収納額　計)（後期分)(前期)

        mySelect = mySelect & ",tb1.J0082 as tb1_J0082"  '普通徴収(収納額　総計)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0083 as tb1_J0083"  '特別徴収(収納額　納期内・期別小計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0085 as tb1_J0085"  '特別徴収(収納額　納期内・翌年度納付分）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0086 as tb1_J0086"  '特別徴収(収納額　納期内・本年度計）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0088 as tb1_J0088"  '特別徴収(収納額　納期後・翌年度納付分）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0089 as tb1_J0089"  '特別徴収(収納額　納期後・本年度計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0091 as tb1_J0091"  '特別徴収(収納額　計・翌年度納付分）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0092 as tb1_J0092"  '特別徴収(収納額　計・本年度計）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0093 as tb1_J0093"  '特別徴収(収納割合　納期内・期別小計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0095 as tb1_J0095"  '特別徴収(収納割合　納期内・翌年度納付分）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0096 as tb1_J0096"  '特別徴収(収納割合　納期内・本年度計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0098 as tb1_J0098"  '特別徴収(収納割合　納期後・翌年度納付分）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0099 as tb1_J0099"  '特別徴収(収納割合　納期後・本年度計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0101 as tb1_J0101"  '特別徴収(収納割合　計・翌年度納付分）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0102 as tb1_J0102"  '特別徴収(収納割合　計・本年度計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0103 as tb1_J0103"  '普通徴収(収納割合　納期内・期別小計）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0105 as tb1_J0105"  '普通徴収(収納割合　納期内・本年度計後の収納額）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0106 as tb1_J0106"  '普通徴収(収納割合　納期内・本年度計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0108 as tb1_J0108"  '普通徴収(収納割合　納期後・本年度計後の収納額）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0109 as tb1_J0109"  '普通徴収(収納割合　納期後・本年度計）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0111 as tb1_J0111"  '普通徴収(収納割合　計・本年度計後の収納額）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0112 as tb1_J0112"  '普通徴収(収納割合　計・本年度計）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0113 as tb1_J0113"  '普通徴収(収納割合　総計)（後期分)(前期)
        mySelect = mySelect & ",tb1.J0115 as tb1_J0115"  '特別徴収(収納割合　納期内・翌々年度以降）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0116 as tb1_J0116"  '特別徴収(収納割合　納期後・翌々年度以降）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0118 as tb1_J0118"  '特別徴収(収納割合　計・翌々年度以降）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0119 as tb1_J0119"  '普通徴収(収納割合　納期内・翌々年度以降）（後期分)(前期)
        mySelect = mySelect & ",tb1.J0121 as tb1_J0121"  '普通徴収(収納割合　納期後・翌々年度以降）（後期分)(前期)

        mySelect = mySelect & ",tb1.J0122 as tb1_J0122"  '普通徴収(収納割合　計・翌々年度以降）（後期分)(前期)
        ' J0131 through J0193 feed record 03, ending with the three 賦課更正 columns.
        mySelect = mySelect & ",tb1.J0131 as tb1_J0131"  '介護納付金(収納額　納期内・本年度調定)(前期)
        mySelect = mySelect & ",tb1.J0132 as tb1_J0132"  '介護納付金(収納額　納期内・過年度調定)(前期)
        mySelect = mySelect & ",tb1.J0133 as tb1_J0133"  '介護納付金(収納額　納期内・計)(前期)

        mySelect = mySelect & ",tb1.J0135 as tb1_J0135"  '介護納付金(収納額　納期後・本年度調定)(前期)
        mySelect = mySelect & ",tb1.J0136 as tb1_J0136"  '介護納付金(収納額　納期後・過年度調定)(前期)
        mySelect = mySelect & ",tb1.J0137 as tb1_J0137"  '介護納付金(収納額　納期後・計)(前期)
        mySelect = mySelect & ",tb1.J0138 as tb1_J0138"  '介護納付金(収納額　計・本年度調定)(前期)

        mySelect = mySelect & ",tb1.J0139 as tb1_J0139"  '介護納付金(収納額　計・過年度調定)(前期)
        mySelect = mySelect & ",tb1.J0141 as tb1_J0141"  '介護納付金(収納額　計・計)(前期)
        mySelect = mySelect & ",tb1.J0142 as tb1_J0142"  '介護納付金(収納額　過年度調定分．還付未済支出分)(前期)
        mySelect = mySelect & ",tb1.J0143 as tb1_J0143"  '介護納付金(収納額　合計)(前期)

        mySelect = mySelect & ",tb1.J0145 as tb1_J0145"  '介護納付金(収納割合　納期内・本年度調定)(前期)
        mySelect = mySelect & ",tb1.J0146 as tb1_J0146"  '介護納付金(収納割合　納期内・過年度調定)(前期)
        mySelect = mySelect & ",tb1.J0147 as tb1_J0147"  '介護納付金(収納割合　納期内・計)(前期)
        mySelect = mySelect & ",tb1.J0148 as tb1_J0148"  '介護納付金(収納割合　納期後・本年度調定)(前期)

        mySelect = mySelect & ",tb1.J0149 as tb1_J0149"  '介護納付金(収納割合　納期後・過年度調定)(前期)
        mySelect = mySelect & ",tb1.J0151 as tb1_J0151"  '介護納付金(収納割合　計・本年度調定)(前期)
        mySelect = mySelect & ",tb1.J0152 as tb1_J0152"  '介護納付金(収納割合　計・過年度調定)(前期)
        mySelect = mySelect & ",tb1.J0161 as tb1_J0161"  '再算定による納付金の額(前期)

        mySelect = mySelect & ",tb1.J0162 as tb1_J0162"    '増減点査定額(前期)
        mySelect = mySelect & ",tb1.J0163 as tb1_J0163"    '増減点　一般分負担率(前期)
        mySelect = mySelect & ",tb1.J0165 as tb1_J0165"    '増減点　一般分納付額(前期)
        mySelect = mySelect & ",tb1.J0166 as tb1_J0166"    '増減点　退職分負担率(前期)

        mySelect = mySelect & ",tb1.J0167 as tb1_J0167"    '増減点　退職分納付額(前期)
        mySelect = mySelect & ",tb1.J0168 as tb1_J0168"    '増減点　合計(前期)
        mySelect = mySelect & ",tb1.J0169 as tb1_J0169"    '激甚災害による徴収猶予額　本年度調定分(前期)
        mySelect = mySelect & ",tb1.J0171 as tb1_J0171"    '激甚災害による徴収猶予額　繰越分(前期)

        mySelect = mySelect & ",tb1.J0172 as tb1_J0172"    '激甚災害による徴収猶予額　計(前期)
        mySelect = mySelect & ",tb1.J0173 as tb1_J0173"    '不能欠損額　一般分１号分(前期)
        mySelect = mySelect & ",tb1.J0175 as tb1_J0175"    '不能欠損額　一般分２号分(前期)
        mySelect = mySelect & ",tb1.J0176 as tb1_J0176"    '不能欠損額　一般分後期分(前期)

        mySelect = mySelect & ",tb1.J0177 as tb1_J0177"    '不能欠損額　退職分１号分(前期)
        mySelect = mySelect & ",tb1.J0178 as tb1_J0178"    '不能欠損額　退職分２号分(前期)
        mySelect = mySelect & ",tb1.J0179 as tb1_J0179"    '不能欠損額　合計(前期)
        mySelect = mySelect & ",tb1.J0181 as tb1_J0181"    '不服審査申立　保険料額(前期)

        mySelect = mySelect & ",tb1.J0182 as tb1_J0182"    '不服審査申立　介護納付金(前期)
        mySelect = mySelect & ",tb1.J0191 as tb1_J0191"    '賦課更正　一般分１号分(前期)
        mySelect = mySelect & ",tb1.J0192 as tb1_J0192"    '賦課更正　一般分２号分(前期)
        mySelect = mySelect & ",tb1.J0193 as tb1_J0193"    '賦課更正　一般分後期分(前期)

        ' Only JISY0833 is read directly. The insurer and report masters appear only inside the
        ' WHERE clause, so they filter rows but add no columns.
        mySelect = mySelect & " from JISY0833 as tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture; any other
        ' value limits the query to that single insurer. Both branches share the remaining
        ' conditions. The codes 901 through 914 stay excluded even when one of them is requested
        ' by number, and in that case no row comes back.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted text with each single quote doubled, so the value
            ' stays inside the literal; BETWEEN includes both ends. The prefecture number passes
            ' through Val: "13" becomes 13, and text that does not start with digits becomes 0. A
            ' row also needs a matching insurer master row and a report master entry whose J_FPD
            ' equals 1. When that entry is missing, the subquery yields NULL, the comparison is
            ' not true, and the row is left out.
            mySelect = mySelect & " where " & _
                                  " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                  "  and " & _
                                  "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and " & _
                                  "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                                  "  and " & _
                                  "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                                  "  and " & _
                                  "  HCD=tb1.HCD)=1" & _
                                  " and " & _
                                  " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" & _
                                  " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" & _
                                  " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, with one more condition. The insurer number is also
            ' run through Val and compared as a number, so "012" and "12" select the same insurer.
            mySelect = mySelect & " where " & _
                                  " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                  "  and " & _
                                  "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and " & _
                                  "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and " & _
                                  "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                                  "  and " & _
                                  "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                                  "  and " & _
                                  "  HCD=tb1.HCD)=1" & _
                                  " and " & _
                                  " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" & _
                                  " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" & _
                                  " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Output lines are grouped by prefecture, then by insurer number, both ascending. This
        ' clause does not fix the order of several years for the same insurer.
        mySelect = mySelect & " ORDER BY " & _
                                 "TCD ASC , " & _
                                 "HCD ASC "

        ' The Catch block always rethrows, so the caller gets either True from the end of the
        ' function or an exception. This False is only the starting value.
        DJOY07036 = False
        ' Declared outside Try so that Finally can dispose it whether or not the constructor
        ' succeeded.
        Dim Outf As System.IO.StreamWriter = Nothing
        ' Everything from creating the file to the last Write is inside this block. Any failure,
        ' including one unreadable value in one column, ends the whole export.
        Try

            ' Every character written is a digit, a minus sign, a space or CR/LF. In this encoding
            ' each takes one byte, so a record's character count equals its byte count.
            Dim ENCODE As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Reset before the file is opened. Finally relies on this count to choose between
            ' deleting the file and adding to JISCNT, and a count left from an earlier call would
            ' keep an empty file.
            OUTCNT = 0
            ' Append is False, so an existing file at gPATH is overwritten. The file exists from
            ' this point on, even if the query later returns nothing; that is why Finally may have
            ' to delete it.
            Outf = New System.IO.StreamWriter(gPATH, False, ENCODE)

            'データが１件も出力されない時はファイルを削除する

            MyReader = dbj.ExecuteSql2(mySelect)

            ' Read would simply return False on an empty result, so this test adds no case of its
            ' own. With no rows, nothing is written and OUTCNT stays 0.
            If MyReader.HasRows = True Then
                ' Each row read here becomes three output lines. Every selected J column is
                ' expected to hold a number, because each value goes through a >= 0 test and
                ' Decimal.Parse below.
                Do While MyReader.Read = True

                    Dim SDATE As Date = MyReader("tb1_NENDO")

                    ' The c-prefixed values below are computed once per row and shared by the
                    ' headers of records 02 and 03. Record 01 builds the same header parts with
                    ' inline expressions.
                    Dim cNENDO As String  'IF用西暦２桁年度
                    Dim cTCD As String    '保険者都道府県番号
                    Dim cHCD As String    '保険者番号
                    ' wHCD keeps the chosen insurer number before padding. Record 01 pads it
                    ' inline again, while records 02 and 03 use cHCD.
                    Dim wHCD As String    '保険者番号(編集前)
                    Dim strHCD As String
                    Dim cSHORIYY As String '作成日付
                    Dim cKIHON As String   'DIV
                    Dim cRITU As String    '基礎率

                    ' The year column is parsed as a date and reduced to its last two digits, so
                    ' its value must be something Date.Parse accepts. The same expression is
                    ' repeated inline for record 01; this copy serves records 02 and 03.
                    cNENDO = Date.Parse(MyReader("tb1_NENDO")).ToString("yy")
                    ' Val turns the prefecture code into a number and "00" pads it to two digits,
                    ' so 1 becomes "01". A code of 100 or more would take three characters and
                    ' shift every later field of the line.
                    cTCD = Val(MyReader("tb1_TCD")).ToString("00")
                    ' When 保険者マスタ holds an old insurer number, the output uses it in place of the
                    ' current one. The lookup keys on HCD together with TCD.
                    strHCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))
                    ' A stored OLDHCD of "0" counts as having no old number, the same as an empty
                    ' result.
                    If strHCD = "0" Then
                        strHCD = ""
                    End If
                    ' Uses the current insurer number when no old one applies, otherwise the old
                    ' one. This choice changes only the output text, not which rows were selected
                    ' or which master rows are looked up.
                    wHCD = If(strHCD = "", MyReader("tb1_HCD"), strHCD)
                    ' Pads to three digits: 7 becomes "007" and 45 becomes "045". A value above
                    ' 999 would widen the field and push every later field one place right.
                    cHCD = Val(wHCD).ToString("000")
                    ' Today's date is read for each row, so records carry the processing date
                    ' rather than any date stored with the data.
                    Dim DA As Date = Date.Today
                    ' Six digits: two each for year, month and day, in that order.
                    cSHORIYY = DA.ToString("yyMMdd")
                    ' The DIV value from the insurer master is reduced to one digit with format
                    ' "0". Records 02 and 03 use this value, while record 01 repeats the same
                    ' lookup inline. A DIV of 10 or more would take two characters.
                    cKIHON = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))).ToString("0")
                    ' The 基礎率 row is found by the row's year and category 09. The rate is
                    ' multiplied by 100000000 so that eight decimal places become whole digits; a
                    ' rate of 0.0123 gives 1230000. Like every numeric field, it is written as a
                    ' sign character ("0" for zero or positive, "-" for negative) followed by the
                    ' absolute value padded to twelve digits. So 1230000 becomes "0000001230000"
                    ' and -45 becomes "-000000000045".
                    cRITU = (Refer2("基礎率", "率", "年度='" & MyReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000) + 0

                    'レコード識別01

                    strSelect = ""  '文字列の初期化

                    '年度 2
                    strSelect = strSelect & Date.Parse(MyReader("tb1_NENDO")).ToString("yy")

                    '都道府県2
                    strSelect = strSelect & Val(MyReader("tb1_TCD")).ToString("00")

                    '保険者番号 3
                    strSelect = strSelect & Val(wHCD).ToString("000")

                    '区分　01
                    strSelect = strSelect & "01"

                    '作成日付 6  作成日付＝当処理年月　　処理年月yymmdd
                    strSelect = strSelect & cSHORIYY
                    'DIV
                    strSelect = strSelect & Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))).ToString("0")
                    '予備
                    strSelect = strSelect & Space(84)

                    '基礎率
                    strSelect = strSelect & If(cRITU >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(cRITU)).ToString("000000000000")

                    '一般分１号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0011") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0011"))).ToString("000000000000")

                    '一般分２号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0012") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0012"))).ToString("000000000000")

                    '一般分後期分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0013") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0013"))).ToString("000000000000")

                    '退職分１号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0015") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0015"))).ToString("000000000000")

                    '退職分２号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0016") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0016"))).ToString("000000000000")

                    '退職分後期分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0017") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0017"))).ToString("000000000000")

                    '調整保険料額　第２号(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0018") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0018"))).ToString("000000000000")

                    '調整保険料額　後期分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0019") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0019"))).ToString("000000000000")

                    '政令月額地域　一般分所属被保険者数(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0021") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0021"))).ToString("000000000000")

                    '政令月額地域　退職分所属被保険者数(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0022") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0022"))).ToString("000000000000")

                    '政令月額地域　一般分１号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0023") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0023"))).ToString("000000000000")

                    '政令月額地域　一般分２号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0025") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0025"))).ToString("000000000000")

                    '政令月額地域　一般分後期分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0026") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0026"))).ToString("000000000000")

                    '政令月額地域　退職分１号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0027") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0027"))).ToString("000000000000")

                    '政令月額地域　退職分２号分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0028") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0028"))).ToString("000000000000")

                    '政令月額地域  退職分後期分保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0029") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0029"))).ToString("000000000000")

                    '所得割総被保険者数(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0031") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0031"))).ToString("000000000000")

                    '所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0032") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0032"))).ToString("000000000000")

                    '介護納付金課税所得額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0033") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0033"))).ToString("000000000000")

                    '所得に係る所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0035") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0035"))).ToString("000000000000")

                    '所得に係る所得割額　繰入額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0036") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0036"))).ToString("000000000000")

                    '所得に係る所得割額　算定額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0037") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0037"))).ToString("000000000000")

                    '資産に係る所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0038") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0038"))).ToString("000000000000")

                    '資産に係る所得割額　繰入額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0039") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0039"))).ToString("000000000000")

                    '資産に係る所得割額　算定額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0041") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0041"))).ToString("000000000000")

                    '旧被扶養者の所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0042") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0042"))).ToString("000000000000")

                    '年金所得に係る課税標準額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0043") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0043"))).ToString("000000000000")

                    '年金所得に係る所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0045") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0045"))).ToString("000000000000")

                    '年金所得に係る所得割額　繰入額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0046") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0046"))).ToString("000000000000")

                    '年金所得に係る所得割額　算定額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0047") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0047"))).ToString("000000000000")

                    '資産に係る所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0048") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0048"))).ToString("000000000000")

                    '資産に係る所得割額　繰入額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0049") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0049"))).ToString("000000000000")

                    '資産に係る所得割額　算定額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0051") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0051"))).ToString("000000000000")

                    '旧被扶養者の所得割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0052") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0052"))).ToString("000000000000")

                    '軽減額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0053") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0053"))).ToString("000000000000")

                    '軽減額　繰入額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0055") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0055"))).ToString("000000000000")

                    '軽減額　算定額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0056") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0056"))).ToString("000000000000")

                    '低所得者数(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0057") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0057"))).ToString("000000000000")

                    '低所得者均等割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0058") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0058"))).ToString("000000000000")

                    '低所得者平等割額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0059") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0059"))).ToString("000000000000")

                    '減免額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0061") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0061"))).ToString("000000000000")

                    '減免額　繰入額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0062") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0062"))).ToString("000000000000")

                    ' Pads record 01 to 1024 characters. The header has 100 characters: 2 year, 2
                    ' prefecture, 3 insurer, 2 division, 6 date, 1 DIV and 84 spaces. Then come 43
                    ' numeric fields of 13 characters (559), then these 365 spaces. Adding or
                    ' removing a field means changing this count by 13.
                    strSelect = strSelect & Space(365)
                    ' Ends record 01. strSelect keeps growing, so all three records of the row are
                    ' written as one string.
                    strSelect = strSelect & vbCrLf

                    '2レコード目
                    strSelect = strSelect & cNENDO
                    ' Records 02 and 03 reuse the header values computed once per row, so year,
                    ' prefecture and insurer match record 01 character for character.
                    strSelect = strSelect & cTCD
                    ' Same padded insurer number as record 01, including the substitution of an
                    ' old number.
                    strSelect = strSelect & cHCD
                    '区分 02
                    strSelect = strSelect & "02"
                    ' Same processing date as record 01, because cSHORIYY is taken once per row.
                    strSelect = strSelect & cSHORIYY
                    ' DIV digit from cKIHON, the same lookup that record 01 performs inline.
                    strSelect = strSelect & cKIHON
                    ' Reserved area of 84 spaces, keeping the header at 100 characters as in
                    ' record 01.
                    strSelect = strSelect & Space(84)

                    '普通徴収(収納額　納期内・特別徴収分)
                    strSelect = strSelect & If(MyReader("tb1_J0071") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0071"))).ToString("000000000000")

                    '普通徴収(収納額　納期後・特別徴収分)
                    strSelect = strSelect & If(MyReader("tb1_J0072") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0072"))).ToString("000000000000")

                    '普通徴収(収納額　計・特別徴収分)
                    strSelect = strSelect & If(MyReader("tb1_J0073") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0073"))).ToString("000000000000")

                    '普通徴収(収納額　納期内・普通徴収分)
                    strSelect = strSelect & If(MyReader("tb1_J0075") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0075"))).ToString("000000000000")

                    '普通徴収(収納額　納期後・普通徴収分)
                    strSelect = strSelect & If(MyReader("tb1_J0076") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0076"))).ToString("000000000000")

                    '普通徴収(収納額　計・普通徴収分)
                    strSelect = strSelect & If(MyReader("tb1_J0078") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0078"))).ToString("000000000000")

                    '普通徴収(収納額　総計)
                    strSelect = strSelect & If(MyReader("tb1_J0079") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0079"))).ToString("000000000000")

                    '普通徴収(収納額　計)
                    strSelect = strSelect & If(MyReader("tb1_J0081") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0081"))).ToString("000000000000")

                    '普通徴収(収納額　総計)
                    strSelect = strSelect & If(MyReader("tb1_J0082") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0082"))).ToString("000000000000")

                    '特別徴収(収納額　納期内・期別小計）
                    strSelect = strSelect & If(MyReader("tb1_J0083") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0083"))).ToString("000000000000")

                    '特別徴収(収納額　納期内・翌年度納付分）
                    strSelect = strSelect & If(MyReader("tb1_J0085") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0085"))).ToString("000000000000")

                    '特別徴収(収納額　納期内・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0086") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0086"))).ToString("000000000000")

                    '特別徴収(収納額　納期後・翌年度納付分）
                    strSelect = strSelect & If(MyReader("tb1_J0088") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0088"))).ToString("000000000000")

                    '特別徴収(収納額　納期後・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0089") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0089"))).ToString("000000000000")

                    '特別徴収(収納額　計・翌年度納付分）
                    strSelect = strSelect & If(MyReader("tb1_J0091") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0091"))).ToString("000000000000")

                    '特別徴収(収納額　計・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0092") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0092"))).ToString("000000000000")

                    '特別徴収(収納割合　納期内・期別小計）
                    strSelect = strSelect & If(MyReader("tb1_J0093") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0093"))).ToString("000000000000")

                    '特別徴収(収納割合　納期内・翌年度納付分）
                    strSelect = strSelect & If(MyReader("tb1_J0095") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0095"))).ToString("000000000000")

                    '特別徴収(収納割合　納期内・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0096") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0096"))).ToString("000000000000")

                    '特別徴収(収納割合　納期後・翌年度納付分）
                    strSelect = strSelect & If(MyReader("tb1_J0098") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0098"))).ToString("000000000000")

                    '特別徴収(収納割合　納期後・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0099") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0099"))).ToString("000000000000")

                    '特別徴収(収納割合　計・翌年度納付分）
                    strSelect = strSelect & If(MyReader("tb1_J0101") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0101"))).ToString("000000000000")

                    '特別徴収(収納割合　計・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0102") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0102"))).ToString("000000000000")

                    '普通徴収(収納割合　納期内・期別小計）
                    strSelect = strSelect & If(MyReader("tb1_J0103") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0103"))).ToString("000000000000")

                    '普通徴収(収納割合　納期内・本年度計後の収納額）
                    strSelect = strSelect & If(MyReader("tb1_J0105") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0105"))).ToString("000000000000")

                    '普通徴収(収納割合　納期内・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0106") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0106"))).ToString("000000000000")

                    '普通徴収(収納割合　納期後・本年度計後の収納額）
                    strSelect = strSelect & If(MyReader("tb1_J0108") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0108"))).ToString("000000000000")

                    '普通徴収(収納割合　納期後・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0109") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0109"))).ToString("000000000000")

                    '普通徴収(収納割合　計・本年度計後の収納額）
                    strSelect = strSelect & If(MyReader("tb1_J0111") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0111"))).ToString("000000000000")

                    '普通徴収(収納割合　計・本年度計）
                    strSelect = strSelect & If(MyReader("tb1_J0112") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0112"))).ToString("000000000000")

                    '普通徴収(収納割合　総計)
                    strSelect = strSelect & If(MyReader("tb1_J0113") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0113"))).ToString("000000000000")

                    '特別徴収(収納割合　納期内・翌々年度以降）
                    strSelect = strSelect & If(MyReader("tb1_J0115") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0115"))).ToString("000000000000")

                    '特別徴収(収納割合　納期後・翌々年度以降）
                    strSelect = strSelect & If(MyReader("tb1_J0116") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0116"))).ToString("000000000000")

                    '特別徴収(収納割合　計・翌々年度以降）
                    strSelect = strSelect & If(MyReader("tb1_J0118") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0118"))).ToString("000000000000")

                    '普通徴収(収納割合　納期内・翌々年度以降）
                    strSelect = strSelect & If(MyReader("tb1_J0119") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0119"))).ToString("000000000000")

                    '普通徴収(収納割合　納期後・翌々年度以降）
                    strSelect = strSelect & If(MyReader("tb1_J0121") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0121"))).ToString("000000000000")

                    '普通徴収(収納割合　計・翌々年度以降）
                    strSelect = strSelect & If(MyReader("tb1_J0122") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0122"))).ToString("000000000000")

                    ' Pads record 02 to 1024 characters: the 100-character header, plus 37 fields
                    ' of 13 characters (481), plus these 443 spaces.
                    strSelect = strSelect & Space(443)

                    ' Ends record 02; record 03 follows directly in the same string.
                    strSelect = strSelect & vbCrLf

                    '3レコード目

                    strSelect = strSelect & cNENDO
                    ' Header again built from the per-row values. It differs from the other two
                    ' records only in the division code.
                    strSelect = strSelect & cTCD
                    strSelect = strSelect & cHCD
                    '区分 03
                    strSelect = strSelect & "03"
                    ' Processing date, identical across the row's three records.
                    strSelect = strSelect & cSHORIYY
                    strSelect = strSelect & cKIHON
                    ' Reserved area of 84 spaces, the same as in records 01 and 02.
                    strSelect = strSelect & Space(84)

                    '介護納付金(収納額　納期内・本年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0131") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0131"))).ToString("000000000000")

                    '介護納付金(収納額　納期内・過年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0132") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0132"))).ToString("000000000000")

                    '介護納付金(収納額　納期内・計)
                    strSelect = strSelect & If(MyReader("tb1_J0133") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0133"))).ToString("000000000000")

                    '介護納付金(収納額　納期後・本年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0135") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0135"))).ToString("000000000000")

                    '介護納付金(収納額　納期後・過年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0136") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0136"))).ToString("000000000000")

                    '介護納付金(収納額　納期後・計)
                    strSelect = strSelect & If(MyReader("tb1_J0137") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0137"))).ToString("000000000000")

                    '介護納付金(収納額　計・本年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0138") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0138"))).ToString("000000000000")

                    '介護納付金(収納額　計・過年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0139") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0139"))).ToString("000000000000")

                    '介護納付金(収納額　計・計)
                    strSelect = strSelect & If(MyReader("tb1_J0141") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0141"))).ToString("000000000000")

                    '介護納付金(収納額　過年度調定分．還付未済支出分)
                    strSelect = strSelect & If(MyReader("tb1_J0142") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0142"))).ToString("000000000000")

                    '介護納付金(収納額　合計)
                    strSelect = strSelect & If(MyReader("tb1_J0143") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0143"))).ToString("000000000000")

                    '介護納付金(収納割合　納期内・本年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0145") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0145"))).ToString("000000000000")

                    '介護納付金(収納割合　納期内・過年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0146") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0146"))).ToString("000000000000")

                    '介護納付金(収納割合　納期内・計)
                    strSelect = strSelect & If(MyReader("tb1_J0147") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0147"))).ToString("000000000000")

                    '介護納付金(収納割合　納期後・本年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0148") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0148"))).ToString("000000000000")

                    '介護納付金(収納割合　納期後・過年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0149") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0149"))).ToString("000000000000")

                    '介護納付金(収納割合　計・本年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0151") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0151"))).ToString("000000000000")

                    '介護納付金(収納割合　計・過年度調定)
                    strSelect = strSelect & If(MyReader("tb1_J0152") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0152"))).ToString("000000000000")

                    '再算定による納付金の額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0161") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0161"))).ToString("000000000000")

                    '増減点査定額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0162") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0162"))).ToString("000000000000")

                    '増減点　一般分負担率(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0163") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0163"))).ToString("000000000000")

                    '増減点　一般分納付額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0165") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0165"))).ToString("000000000000")

                    '増減点　退職分負担率(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0166") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0166"))).ToString("000000000000")

                    '増減点　退職分納付額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0167") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0167"))).ToString("000000000000")

                    '増減点　合計(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0168") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0168"))).ToString("000000000000")

                    '激甚災害による徴収猶予額　本年度調定分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0169") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0169"))).ToString("000000000000")

                    '激甚災害による徴収猶予額　繰越分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0171") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0171"))).ToString("000000000000")

                    '激甚災害による徴収猶予額　計(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0172") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0172"))).ToString("000000000000")

                    '不能欠損額　一般分１号分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0173") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0173"))).ToString("000000000000")

                    '不能欠損額　一般分２号分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0175") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0175"))).ToString("000000000000")

                    '不能欠損額　一般分後期分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0176") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0176"))).ToString("000000000000")

                    '不能欠損額　退職分１号分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0177") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0177"))).ToString("000000000000")

                    '不能欠損額　退職分２号分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0178") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0178"))).ToString("000000000000")

                    '不能欠損額　合計(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0179") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0179"))).ToString("000000000000")

                    '不服審査申立　保険料額(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0181") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0181"))).ToString("000000000000")

                    '不服審査申立　介護納付金(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0182") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0182"))).ToString("000000000000")

                    '賦課更正　一般分１号分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0191") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0191"))).ToString("000000000000")

                    '賦課更正　一般分２号分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0192") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0192"))).ToString("000000000000")

                    '賦課更正　一般分後期分(前期)
                    strSelect = strSelect & If(MyReader("tb1_J0193") >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(MyReader("tb1_J0193") * 100000000)).ToString("000000000000")

                    ' Pads record 03 to 1024 characters: the 100-character header, plus 39 fields
                    ' of 13 characters (507), plus these 417 spaces.
                    strSelect = strSelect & Space(417)
                    ' Ends record 03, so each source row yields three CRLF-terminated lines in the
                    ' order 01, 02, 03.
                    strSelect = strSelect & vbCrLf

                    ' All three records of the row go out in one call. A failure while building
                    ' any field throws before this line, so none of that row is written.
                    Outf.Write(strSelect)

                    ' Counts source rows, not lines: a file with an OUTCNT of 5 holds 15 lines.
                    OUTCNT = OUTCNT + 1

                Loop

            End If

            ' Close flushes the buffered output on the success path. On an error, Finally disposes
            ' the writer.
            Outf.Close()  '処理の終わりで必ず呼んでください。

        Catch ex As Exception
            ' The new exception puts the method name in front of the original message and keeps
            ' the original as InnerException. Finally still runs before the exception leaves the
            ' method.
            Throw New Exception("DJOY07036 " & ex.Message, ex)
        Finally
            ' On the normal path the writer is already closed, and Dispose does nothing more.
            ' After an error it releases the file, so the delete below can succeed.
            If Outf IsNot Nothing Then Outf.Dispose()
            ' Deletes the file whenever no row was written, including when an error occurred
            ' before the first Write. If an error comes after some rows, the partly written file
            ' stays and those rows are still added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is a class-level running total that this method only increases; it is not
                ' reset here, so it sums rows across calls.
                JISCNT = JISCNT + OUTCNT
            End If
            ' Released last, after the file handling, whether or not the query ran.
            If MyReader IsNot Nothing Then
                MyReader.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY07036 = True

    End Function
End Class
