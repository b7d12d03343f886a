' Exports rows of JISY0912 to a Shift_JIS fixed-width text file. DJOY08021 builds an ODBC query
' for a range of years and one prefecture, optionally narrowed to one insurer, and reads the rows
' through dbj.ExecuteSql2. It turns each row into three 1024-character records, typed 01, 02 and
' 03, each ended by CRLF. Header fields come from the row itself and from Refer and Refer2 lookups
' against 保険者マスタ and 基礎率, and each amount is written as a sign character plus twelve zero-padded
' digits. The class counters OUTCNT and JISCNT are shared: OUTCNT is reset here and counts rows
' written, and the Finally block uses it to decide whether the file is deleted or its count is
' added to JISCNT.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' g開始年度 and g終了年度 are the inclusive bounds of a BETWEEN on NENDO, compared as quoted text.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and a non-empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go into the SQL without quotes, so they must be
    ''' numeric text. gPATH is overwritten. A caller sees either True or a wrapped exception,
    ''' because every failure is rethrown and the False assigned early is never returned.
    ''' </summary>
    Public Function DJOY08021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' DR01 starts as Nothing so the Finally block can tell whether the query ever ran before
        ' it disposes the reader.
        Dim DR01 As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the whole statement as it is built by concatenation. Column aliases carry a tb1_
        ' prefix because the loop reads reader values by those alias names, so a column added here
        ' must also be read below under the same alias.
        Dim w_SQL As String = ""
        ' Holds the text of the three records for the current source row only. It is cleared at
        ' the start of each row and written in a single call once all three records are complete.
        Dim w_RESULT As String = ""

        ' The select list only decides which values are available. The order of fields in the
        ' output file is fixed by the order in which the loop reads them, not by the order of this
        ' list.
        w_SQL = "select "
        w_SQL = w_SQL & " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD are read back for two reasons. They are formatted into the record headers,
        ' and they are inserted unquoted into the filter strings that the loop passes to Refer and
        ' Refer2.
        w_SQL = w_SQL & ",tb1.TCD as tb1_TCD"
        w_SQL = w_SQL & ",tb1.HCD as tb1_HCD"

        w_SQL = w_SQL & ",tb1.NENDO  as tb1_NENDO "

        'データレコード用
        w_SQL = w_SQL & ",tb1.J0011 as tb1_J0011"
        ' The J columns feed the three records in blocks. J0011 to J0062 go to record 01, J0071 to
        ' J0122 to record 02, and J0131 to J0193 to record 03.
        w_SQL = w_SQL & ",tb1.J0012 as tb1_J0012"
        w_SQL = w_SQL & ",tb1.J0013 as tb1_J0013"
        w_SQL = w_SQL & ",tb1.J0015 as tb1_J0015"
        w_SQL = w_SQL & ",tb1.J0016 as tb1_J0016"
        w_SQL = w_SQL & ",tb1.J0017 as tb1_J0017"
        w_SQL = w_SQL & ",tb1.J0018 as tb1_J0018"
        w_SQL = w_SQL & ",tb1.J0019 as tb1_J0019"
        w_SQL = w_SQL & ",tb1.J0021 as tb1_J0021"
        w_SQL = w_SQL & ",tb1.J0022 as tb1_J0022"
        w_SQL = w_SQL & ",tb1.J0023 as tb1_J0023"
        w_SQL = w_SQL & ",tb1.J0025 as tb1_J0025"
        w_SQL = w_SQL & ",tb1.J0026 as tb1_J0026"
        w_SQL = w_SQL & ",tb1.J0027 as tb1_J0027"
        w_SQL = w_SQL & ",tb1.J0028 as tb1_J0028"
        w_SQL = w_SQL & ",tb1.J0029 as tb1_J0029"
        w_SQL = w_SQL & ",tb1.J0031 as tb1_J0031"
        w_SQL = w_SQL & ",tb1.J0032 as tb1_J0032"
        w_SQL = w_SQL & ",tb1.J0033 as tb1_J0033"
        w_SQL = w_SQL & ",tb1.J0035 as tb1_J0035"
        w_SQL = w_SQL & ",tb1.J0036 as tb1_J0036"
        w_SQL = w_SQL & ",tb1.J0037 as tb1_J0037"
        w_SQL = w_SQL & ",tb1.J0038 as tb1_J0038"
        w_SQL = w_SQL & ",tb1.J0039 as tb1_J0039"
        w_SQL = w_SQL & ",tb1.J0041 as tb1_J0041"
        w_SQL = w_SQL & ",tb1.J0042 as tb1_J0042"
        w_SQL = w_SQL & ",tb1.J0043 as tb1_J0043"
        w_SQL = w_SQL & ",tb1.J0045 as tb1_J0045"
        w_SQL = w_SQL & ",tb1.J0046 as tb1_J0046"
        w_SQL = w_SQL & ",tb1.J0047 as tb1_J0047"
        w_SQL = w_SQL & ",tb1.J0048 as tb1_J0048"
        w_SQL = w_SQL & ",tb1.J0049 as tb1_J0049"
        w_SQL = w_SQL & ",tb1.J0051 as tb1_J0051"
        w_SQL = w_SQL & ",tb1.J0052 as tb1_J0052"
        w_SQL = w_SQL & ",tb1.J0053 as tb1_J0053"
        w_SQL = w_SQL & ",tb1.J0055 as tb1_J0055"
        w_SQL = w_SQL & ",tb1.J0056 as tb1_J0056"
        w_SQL = w_SQL & ",tb1.J0057 as tb1_J0057"
        w_SQL = w_SQL & ",tb1.J0058 as tb1_J0058"
        w_SQL = w_SQL & ",tb1.J0059 as tb1_J0059"
        w_SQL = w_SQL & ",tb1.J0061 as tb1_J0061"
        w_SQL = w_SQL & ",tb1.J0062 as tb1_J0062"
        w_SQL = w_SQL & ",tb1.J0071 as tb1_J0071"
        w_SQL = w_SQL & ",tb1.J0072 as tb1_J0072"
        w_SQL = w_SQL & ",tb1.J0073 as tb1_J0073"
        w_SQL = w_SQL & ",tb1.J0075 as tb1_J0075"
        w_SQL = w_SQL & ",tb1.J0076 as tb1_J0076"
        w_SQL = w_SQL & ",tb1.J0078 as tb1_J0078"
        w_SQL = w_SQL & ",tb1.J0079 as tb1_J0079"
        w_SQL = w_SQL & ",tb1.J0081 as tb1_J0081"
        w_SQL = w_SQL & ",tb1.J0082 as tb1_J0082"
        w_SQL = w_SQL & ",tb1.J0083 as tb1_J0083"
        w_SQL = w_SQL & ",tb1.J0085 as tb1_J0085"
        w_SQL = w_SQL & ",tb1.J0086 as tb1_J0086"
        w_SQL = w_SQL & ",tb1.J0088 as tb1_J0088"
        w_SQL = w_SQL & ",tb1.J0089 as tb1_J0089"
        w_SQL = w_SQL & ",tb1.J0091 as tb1_J0091"
        w_SQL = w_SQL & ",tb1.J0092 as tb1_J0092"
        w_SQL = w_SQL & ",tb1.J0093 as tb1_J0093"
        w_SQL = w_SQL & ",tb1.J0095 as tb1_J0095"
        w_SQL = w_SQL & ",tb1.J0096 as tb1_J0096"
        w_SQL = w_SQL & ",tb1.J0098 as tb1_J0098"
        w_SQL = w_SQL & ",tb1.J0099 as tb1_J0099"
        w_SQL = w_SQL & ",tb1.J0101 as tb1_J0101"
        w_SQL = w_SQL & ",tb1.J0102 as tb1_J0102"
        w_SQL = w_SQL & ",tb1.J0103 as tb1_J0103"
        w_SQL = w_SQL & ",tb1.J0105 as tb1_J0105"
        w_SQL = w_SQL & ",tb1.J0106 as tb1_J0106"
        w_SQL = w_SQL & ",tb1.J0108 as tb1_J0108"
        w_SQL = w_SQL & ",tb1.J0109 as tb1_J0109"
        w_SQL = w_SQL & ",tb1.J0111 as tb1_J0111"
        w_SQL = w_SQL & ",tb1.J0112 as tb1_J0112"
        w_SQL = w_SQL & ",tb1.J0113 as tb1_J0113"
        w_SQL = w_SQL & ",tb1.J0115 as tb1_J0115"
        w_SQL = w_SQL & ",tb1.J0116 as tb1_J0116"
        w_SQL = w_SQL & ",tb1.J0118 as tb1_J0118"
        w_SQL = w_SQL & ",tb1.J0119 as tb1_J0119"
        w_SQL = w_SQL & ",tb1.J0121 as tb1_J0121"
        w_SQL = w_SQL & ",tb1.J0122 as tb1_J0122"
        w_SQL = w_SQL & ",tb1.J0131 as tb1_J0131"
        w_SQL = w_SQL & ",tb1.J0132 as tb1_J0132"
        w_SQL = w_SQL & ",tb1.J0133 as tb1_J0133"
        w_SQL = w_SQL & ",tb1.J0135 as tb1_J0135"
        w_SQL = w_SQL & ",tb1.J0136 as tb1_J0136"
        w_SQL = w_SQL & ",tb1.J0137 as tb1_J0137"
        w_SQL = w_SQL & ",tb1.J0138 as tb1_J0138"
        w_SQL = w_SQL & ",tb1.J0139 as tb1_J0139"
        w_SQL = w_SQL & ",tb1.J0141 as tb1_J0141"
        w_SQL = w_SQL & ",tb1.J0142 as tb1_J0142"
        w_SQL = w_SQL & ",tb1.J0143 as tb1_J0143"
        w_SQL = w_SQL & ",tb1.J0145 as tb1_J0145"
        w_SQL = w_SQL & ",tb1.J0146 as tb1_J0146"
        w_SQL = w_SQL & ",tb1.J0147 as tb1_J0147"
        w_SQL = w_SQL & ",tb1.J0148 as tb1_J0148"
        w_SQL = w_SQL & ",tb1.J0149 as tb1_J0149"
        w_SQL = w_SQL & ",tb1.J0151 as tb1_J0151"
        w_SQL = w_SQL & ",tb1.J0152 as tb1_J0152"
        w_SQL = w_SQL & ",tb1.J0161 as tb1_J0161"
        w_SQL = w_SQL & ",tb1.J0162 as tb1_J0162"
        w_SQL = w_SQL & ",tb1.J0163 as tb1_J0163"
        w_SQL = w_SQL & ",tb1.J0165 as tb1_J0165"
        w_SQL = w_SQL & ",tb1.J0166 as tb1_J0166"
        w_SQL = w_SQL & ",tb1.J0167 as tb1_J0167"
        w_SQL = w_SQL & ",tb1.J0168 as tb1_J0168"
        w_SQL = w_SQL & ",tb1.J0169 as tb1_J0169"
        w_SQL = w_SQL & ",tb1.J0171 as tb1_J0171"
        w_SQL = w_SQL & ",tb1.J0172 as tb1_J0172"
        w_SQL = w_SQL & ",tb1.J0173 as tb1_J0173"
        w_SQL = w_SQL & ",tb1.J0175 as tb1_J0175"
        w_SQL = w_SQL & ",tb1.J0176 as tb1_J0176"
        w_SQL = w_SQL & ",tb1.J0177 as tb1_J0177"
        w_SQL = w_SQL & ",tb1.J0178 as tb1_J0178"
        w_SQL = w_SQL & ",tb1.J0179 as tb1_J0179"
        w_SQL = w_SQL & ",tb1.J0181 as tb1_J0181"
        w_SQL = w_SQL & ",tb1.J0182 as tb1_J0182"
        w_SQL = w_SQL & ",tb1.J0191 as tb1_J0191"
        w_SQL = w_SQL & ",tb1.J0192 as tb1_J0192"
        w_SQL = w_SQL & ",tb1.J0193 as tb1_J0193"
        ' The table is aliased tb1. Both WHERE branches and the correlated subqueries refer to
        ' that alias.
        w_SQL = w_SQL & " from JISY0912 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture that passes the
        ' remaining filters. Any other value adds a tb1.HCD equality, so only one insurer is
        ' exported.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled, so a quote inside the value stays part
            ' of the string literal. The EXISTS clause keeps only insurers that have a row in
            ' 保険者マスタ for the same TCD. The scalar subquery keeps only rows whose 報告マスタ J_FPD
            ' equals 1. HCD values '901' through '914' are excluded by string comparison.
            w_SQL = w_SQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch applies the same filters as the other one plus the tb1.HCD equality. The
            ' ORDER BY appended afterwards applies to both branches, so the file lists rows by TCD
            ' and then HCD.
            w_SQL = w_SQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                    "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        '保険者番号でソート
        w_SQL = w_SQL & " ORDER BY TCD ASC , HCD ASC "

        ' The function value is set to False here, but only the assignment at the end is ever
        ' returned.
        DJOY08021 = False
        ' The writer is declared outside the Try block so the Finally block can dispose it even
        ' when the constructor or a later step throws.
        Dim sw As StreamWriter = Nothing
        Try
            ' GetEncoding is the shared Encoding method reached through UTF8Encoding, so this
            ' returns code page 932 (Shift_JIS) and not UTF-8. Each character a record contains
            ' (digits, spaces and '-') is one byte in this encoding. A 1024-character record
            ' therefore occupies 1024 bytes plus the CRLF.
            Dim enc As Encoding = System.Text.UTF8Encoding.GetEncoding(932)
            ' OUTCNT is reset before anything can fail. If the file cannot be opened or the query
            ' throws, OUTCNT is still 0 when the Finally check runs.
            OUTCNT = 0
            ' Passing False for append truncates any existing file at gPATH. The file is opened
            ' before the query runs, so a failing query leaves an empty file for the Finally block
            ' to delete.
            sw = New StreamWriter(gPATH, False, enc)
            ' The reader is opened only after the SQL text is complete.
            DR01 = dbj.ExecuteSql2(w_SQL)
            ' When no row matches, nothing is written and OUTCNT stays 0. The Finally block then
            ' deletes the empty file, and the function still returns True.
            If DR01.HasRows Then
                ' Each row produces exactly three records, in the TCD and HCD order set by the
                ' query.
                Do While DR01.Read
                    '年度
                    Dim w_NENDO As Date = DR01("tb1_NENDO")
                    ' Keeps only the last two digits of the year. The value is reused in the
                    ' headers of records 02 and 03.
                    Dim w_NENDO_yy As String = Date.Parse(DR01("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    Dim w_TCD As String = Val(DR01("tb1_TCD")).ToString("00")
                    '保険者番号
                    Dim w_HCD As String = Refer("保険者マスタ",
                                               "OLDHCD", "HCD=" & DR01("tb1_HCD") & " and TCD=" & DR01("tb1_TCD"))
                    ' The insurer code comes from the OLDHCD column of 保険者マスタ for the same HCD and
                    ' TCD. A result of "0" is treated like an empty one, so either case falls back
                    ' to the row's own HCD.
                    If w_HCD = "0" Then
                        w_HCD = ""
                    End If

                    ' After this step w_HCD is non-empty whenever the row has an HCD.
                    If w_HCD = "" Then
                        w_HCD = DR01("tb1_HCD")
                    End If
                    ' Val parses the leading digits and the format pads the result to three
                    ' places, so "7" becomes "007". Text with no leading digits gives 0, which
                    ' becomes "000". A code of more than three digits prints in full and widens
                    ' the header.
                    Dim w_HCD_aa As String = Val(w_HCD).ToString("000")
                    '作成年月日
                    Dim w_works_date As String = Date.Today.ToString("yyMMdd")
                    '区分
                    Dim w_work1 As String = Val(Refer2("保険者マスタ", "DIV",
                                                      "HCD=" & DR01("tb1_HCD") & " and TCD=" & DR01("tb1_TCD"))).ToString("0")
                    ' Looks up the 率 of 区分コード 13 for the row's year and scales it by 100000000.
                    ' For example, 0.0125 becomes 1250000 and is later written as "0000001250000".
                    ' The product is stored as text in a String variable and converted back to a
                    ' number by the comparison and by Decimal.Parse below.
                    Dim w_work2 As String = Refer2("基礎率",
                                             "率",
                                             "年度=" & "'" & DR01("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000

                    '１件目のデータレコード
                    w_RESULT = ""
                    ' The record 01 header is rebuilt from the reader and a second Refer2 call
                    ' instead of reusing the variables above. It gives the same characters that
                    ' records 02 and 03 take from those variables.
                    w_RESULT = w_RESULT & Date.Parse(DR01("tb1_NENDO")).ToString("yy")
                    ' Val then the "00" format pads the prefecture number to two digits, so 1
                    ' becomes "01".
                    w_RESULT = w_RESULT & Val(DR01("tb1_TCD")).ToString("00")
                    w_RESULT = w_RESULT & Val(w_HCD).ToString("000")
                    ' The record type code is the only header field that differs among the three
                    ' records of one row.
                    w_RESULT = w_RESULT & "01"
                    ' This is today's date as yyMMdd, computed once per row. Running the export on
                    ' another day changes only these six characters of each header.
                    w_RESULT = w_RESULT & w_works_date
                    ' DIV is written as a single digit when it is between 0 and 9. Non-numeric
                    ' text gives "0". The header is 2+2+3+2+6+1 = 16 characters, and the 84 spaces
                    ' that follow bring it to 100.
                    w_RESULT = w_RESULT & Val(Refer2("保険者マスタ", "DIV",
                                                     "HCD=" & DR01("tb1_HCD") & " and TCD=" & DR01("tb1_TCD"))).ToString("0")
                    '空白設定
                    w_RESULT = w_RESULT & New String(Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.AscW(" ")), 84)

                    'マイナスの場合は先頭に「-」、それ以外は「0」を付けて12桁で出力
                    If w_work2 >= 0 Then
                        ' A non-negative value is written as "0" followed by twelve digits, and a
                        ' negative one as "-" followed by the twelve digits of its absolute value.
                        ' For example, 345 gives "0000000000345" and -345 gives "-000000000345",
                        ' both 13 characters. A magnitude of 10^12 or more prints extra digits and
                        ' shifts every field after it. The format rounds away any fraction.
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(w_work2)).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(w_work2)).ToString("000000000000")
                    End If

                    ' Each J field uses the same 13-character pattern: the reader value is
                    ' compared with 0 to choose the sign character, then parsed and formatted.
                    ' Record 01 holds the rate field followed by 42 J fields.
                    If DR01("tb1_J0011") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0011"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0011"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0012") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0012"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0012"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0013") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0013"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0013"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0015") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0015"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0015"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0016") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0016"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0016"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0017") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0017"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0017"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0018") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0018"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0018"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0019") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0019"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0019"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0021") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0021"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0021"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0022") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0022"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0022"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0023") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0023"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0023"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0025") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0025"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0025"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0026") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0026"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0026"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0027") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0027"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0027"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0028") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0028"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0028"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0029") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0029"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0029"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0031") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0031"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0031"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0032") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0032"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0032"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0033") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0033"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0033"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0035") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0035"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0035"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0036") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0036"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0036"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0037") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0037"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0037"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0038") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0038"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0038"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0039") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0039"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0039"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0041") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0041"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0041"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0042") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0042"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0042"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0043") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0043"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0043"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0045") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0045"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0045"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0046") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0046"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0046"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0047") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0047"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0047"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0048") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0048"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0048"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0049") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0049"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0049"))).ToString("000000000000")
                    End If

                    ' The sign pattern applies in this same way down to J0062, the last field of
                    ' record 01.
                    If DR01("tb1_J0051") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0051"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0051"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0052") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0052"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0052"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0053") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0053"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0053"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0055") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0055"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0055"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0056") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0056"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0056"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0057") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0057"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0057"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0058") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0058"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0058"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0059") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0059"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0059"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0061") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0061"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0061"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0062") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0062"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0062"))).ToString("000000000000")
                    End If

                    '空白設定
                    w_RESULT = w_RESULT & New String(Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.AscW(" ")), 365)
                    ' 365 spaces pad record 01 to a fixed width: 100 + 43 × 13 = 659, and 659 +
                    ' 365 = 1024. The CRLF ends the record, and record 02 starts on the next line
                    ' of the same w_RESULT.
                    w_RESULT = w_RESULT & vbCrLf
                    '２件目のデータレコード
                    w_RESULT = w_RESULT & w_NENDO_yy
                    ' Record 02 reuses the values computed before record 01, so its header matches
                    ' record 01 except for the type code "02".
                    w_RESULT = w_RESULT & w_TCD
                    w_RESULT = w_RESULT & w_HCD_aa
                    'データ種別コード
                    w_RESULT = w_RESULT & "02"
                    '作成年月日
                    w_RESULT = w_RESULT & w_works_date
                    '区分
                    w_RESULT = w_RESULT & w_work1
                    '空白設定
                    w_RESULT = w_RESULT & New String(Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.AscW(" ")), 84)

                    ' Record 02 carries 37 J fields, J0071 through J0122, each in the 13-character
                    ' sign format.
                    If DR01("tb1_J0071") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0071"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0071"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0072") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0072"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0072"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0073") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0073"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0073"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0075") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0075"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0075"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0076") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0076"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0076"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0078") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0078"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0078"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0079") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0079"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0079"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0081") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0081"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0081"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0082") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0082"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0082"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0083") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0083"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0083"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0085") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0085"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0085"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0086") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0086"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0086"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0088") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0088"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0088"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0089") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0089"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0089"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0091") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0091"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0091"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0092") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0092"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0092"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0093") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0093"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0093"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0095") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0095"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0095"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0096") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0096"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0096"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0098") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0098"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0098"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0099") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0099"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0099"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0101") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0101"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0101"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0102") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0102"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0102"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0103") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0103"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0103"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0105") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0105"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0105"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0106") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0106"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0106"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0108") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0108"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0108"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0109") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0109"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0109"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0111") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0111"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0111"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0112") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0112"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0112"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0113") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0113"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0113"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0115") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0115"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0115"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0116") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0116"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0116"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0118") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0118"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0118"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0119") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0119"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0119"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0121") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0121"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0121"))).ToString("000000000000")
                    End If

                    ' J0122 is the last amount of record 02.
                    If DR01("tb1_J0122") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0122"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0122"))).ToString("000000000000")
                    End If

                    '空白設定
                    w_RESULT = w_RESULT & New String(Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.AscW(" ")), 443)
                    ' 443 spaces pad record 02: 100 + 37 × 13 = 581, and 581 + 443 = 1024. The
                    ' CRLF follows.
                    w_RESULT = w_RESULT & vbCrLf
                    '３件目のデータレコード
                    w_RESULT = w_RESULT & w_NENDO_yy
                    ' Record 03 starts with the same 16-character header and its type code "03",
                    ' then 84 spaces.
                    w_RESULT = w_RESULT & w_TCD
                    w_RESULT = w_RESULT & w_HCD_aa
                    'データ種別コード
                    w_RESULT = w_RESULT & "03"
                    '作成年月日
                    w_RESULT = w_RESULT & w_works_date
                    '区分
                    w_RESULT = w_RESULT & w_work1
                    '空白設定
                    w_RESULT = w_RESULT & New String(Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.AscW(" ")), 84)

                    ' Record 03 carries 39 J fields, J0131 through J0193.
                    If DR01("tb1_J0131") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0131"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0131"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0132") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0132"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0132"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0133") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0133"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0133"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0135") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0135"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0135"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0136") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0136"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0136"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0137") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0137"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0137"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0138") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0138"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0138"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0139") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0139"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0139"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0141") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0141"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0141"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0142") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0142"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0142"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0143") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0143"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0143"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0145") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0145"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0145"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0146") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0146"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0146"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0147") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0147"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0147"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0148") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0148"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0148"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0149") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0149"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0149"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0151") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0151"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0151"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0152") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0152"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0152"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0161") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0161"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0161"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0162") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0162"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0162"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0163") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0163"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0163"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0165") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0165"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0165"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0166") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0166"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0166"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0167") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0167"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0167"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0168") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0168"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0168"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0169") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0169"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0169"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0171") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0171"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0171"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0172") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0172"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0172"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0173") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0173"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0173"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0175") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0175"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0175"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0176") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0176"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0176"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0177") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0177"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0177"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0178") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0178"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0178"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0179") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0179"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0179"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0181") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0181"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0181"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0182") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0182"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0182"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0191") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0191"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0191"))).ToString("000000000000")
                    End If

                    If DR01("tb1_J0192") >= 0 Then
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0192"))).ToString("000000000000")
                    Else
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0192"))).ToString("000000000000")
                    End If

                    ' J0193 is the only J field that is scaled by 100000000 before formatting, as
                    ' the rate is in record 01. The multiplication is applied to the reader value
                    ' before Decimal.Parse, so 0.75 becomes 75000000 and is written as
                    ' "0000075000000".
                    If DR01("tb1_J0193") >= 0 Then
                        '100000000を掛けて出力
                        w_RESULT = w_RESULT & "0" & Math.Abs(Decimal.Parse(DR01("tb1_J0193") * 100000000)).ToString("000000000000")
                    Else
                        '100000000を掛けて出力
                        w_RESULT = w_RESULT & "-" & Math.Abs(Decimal.Parse(DR01("tb1_J0193") * 100000000)).ToString("000000000000")
                    End If

                    '空白設定
                    w_RESULT = w_RESULT & New String(Microsoft.VisualBasic.ChrW(Microsoft.VisualBasic.AscW(" ")), 417)
                    ' 417 spaces pad record 03: 100 + 39 × 13 = 607, and 607 + 417 = 1024. The
                    ' CRLF ends the third record of this row.
                    w_RESULT = w_RESULT & vbCrLf

                    ' All three records of a row are written in one call. A failure while a row is
                    ' being built writes none of that row.
                    sw.Write(w_RESULT)
                    ' OUTCNT counts source rows, not lines, so the file holds 3 × OUTCNT lines.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Closing the writer flushes its buffer to disk. The Dispose in the Finally block has
            ' no further effect after this.
            sw.Close()
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. The Finally block runs before the new exception leaves the method.
            Throw New Exception("DJOY08021 " & ex.Message, ex)
        Finally
            ' On the exception path this releases the file handle, which lets the File.Delete
            ' below remove the file.
            If sw IsNot Nothing Then sw.Dispose()
            ' When no row was written, the file is deleted so no empty output is left behind. And
            ' evaluates both operands, so File.Exists is checked either way.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' Otherwise this call's row count is added to JISCNT. This also happens after an
                ' exception that stopped the loop partway, and in that case the rows already
                ' written stay in the file.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, whether or not the query ran.
            If DR01 IsNot Nothing Then DR01.Dispose()
        End Try
        ' This line is reached only when no exception escaped the Try block.
        DJOY08021 = True

    End Function
End Class
