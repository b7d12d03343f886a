' Exports the JISY08A rows selected by a year range, a TCD code and an optional HCD code to a
' fixed-width text file in code page 932. DJOY07032 builds one SELECT, reads its rows in TCD/HCD
' order, and for each row looks up an OLDHCD value, a DIV digit and a rate through Refer and
' Refer2. Each row becomes three records typed "01", "02" and "03". The three records share a
' 16-character key, carry signed 13-character amounts, and are space-padded to 1024 characters.
' The class-level counters carry the result out: OUTCNT is reset at the start and counts rows
' written, and JISCNT grows by it unless nothing was written, in which case the file is deleted.
Partial Public Class FPDCLASSjH30
    '被保険者全体リスト
    Public Function DJOY07032(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Set to False here, but the method only returns True, at pr_exit. A failure reaches the
        ' caller as the rethrown exception from the Catch block, never as a False result.
        Dim DJOY07032Ret As Boolean

        ' Reader returned by ExecuteSql2. It is opened inside the Try and disposed in the Finally
        ' block after the writer, on both the normal and the error path.
        Dim objrs As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strsql As String = ""

        ' Holds the three records of one row, joined by vbNewLine. It is rebuilt from empty for
        ' each row and written with a single Write call, so a row that fails halfway leaves none
        ' of its records in the file.
        Dim SR2 As String = ""

        Dim NENDO As Date
        Dim matidate As String

        ' Declared as String, so the numeric result of Refer2 * 100000000 is stored as text. It is
        ' converted back to a number for the sign test and Decimal.Parse when record 01 is built.
        Dim KIHONGAKU_R As String

        ' Each Jnnnn column is aliased tb1_Jnnnn, and those aliases are the names the
        ' record-building code reads. Renaming or dropping a column here means changing the
        ' matching line further down as well.
        strsql = "select "

        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        strsql += ",tb1.NENDO  as tb1_NENDO "
        ' J0011 to J0063 fill record 01, after its rate field, in exactly this order. The
        ' numbering skips codes ending in 0 and 4, giving 43 columns, and the record length below
        ' is worked out from that count.
        strsql += ",tb1.J0011 as tb1_J0011"
        strsql += ",tb1.J0012 as tb1_J0012"
        strsql += ",tb1.J0013 as tb1_J0013"
        strsql += ",tb1.J0015 as tb1_J0015"
        strsql += ",tb1.J0016 as tb1_J0016"
        strsql += ",tb1.J0017 as tb1_J0017"
        strsql += ",tb1.J0018 as tb1_J0018"
        strsql += ",tb1.J0019 as tb1_J0019"
        strsql += ",tb1.J0021 as tb1_J0021"
        strsql += ",tb1.J0022 as tb1_J0022"
        strsql += ",tb1.J0023 as tb1_J0023"
        strsql += ",tb1.J0025 as tb1_J0025"
        strsql += ",tb1.J0026 as tb1_J0026"
        strsql += ",tb1.J0027 as tb1_J0027"
        strsql += ",tb1.J0028 as tb1_J0028"
        strsql += ",tb1.J0029 as tb1_J0029"
        strsql += ",tb1.J0031 as tb1_J0031"
        strsql += ",tb1.J0032 as tb1_J0032"
        strsql += ",tb1.J0033 as tb1_J0033"
        strsql += ",tb1.J0035 as tb1_J0035"
        strsql += ",tb1.J0036 as tb1_J0036"
        strsql += ",tb1.J0037 as tb1_J0037"
        strsql += ",tb1.J0038 as tb1_J0038"
        strsql += ",tb1.J0039 as tb1_J0039"
        strsql += ",tb1.J0041 as tb1_J0041"
        strsql += ",tb1.J0042 as tb1_J0042"
        strsql += ",tb1.J0043 as tb1_J0043"
        strsql += ",tb1.J0045 as tb1_J0045"
        strsql += ",tb1.J0046 as tb1_J0046"
        strsql += ",tb1.J0047 as tb1_J0047"
        strsql += ",tb1.J0048 as tb1_J0048"
        strsql += ",tb1.J0049 as tb1_J0049"
        strsql += ",tb1.J0051 as tb1_J0051"
        strsql += ",tb1.J0052 as tb1_J0052"
        strsql += ",tb1.J0053 as tb1_J0053"
        strsql += ",tb1.J0055 as tb1_J0055"
        strsql += ",tb1.J0056 as tb1_J0056"
        strsql += ",tb1.J0057 as tb1_J0057"
        strsql += ",tb1.J0058 as tb1_J0058"
        strsql += ",tb1.J0059 as tb1_J0059"
        strsql += ",tb1.J0061 as tb1_J0061"
        strsql += ",tb1.J0062 as tb1_J0062"
        strsql += ",tb1.J0063 as tb1_J0063"

        ' J0071 to J0123 feed record 02: 38 columns, skipping codes ending in 0, 4 and 7.
        strsql += ",tb1.J0071 as tb1_J0071"
        strsql += ",tb1.J0072 as tb1_J0072"
        strsql += ",tb1.J0073 as tb1_J0073"
        strsql += ",tb1.J0075 as tb1_J0075"
        strsql += ",tb1.J0076 as tb1_J0076"
        strsql += ",tb1.J0078 as tb1_J0078"
        strsql += ",tb1.J0079 as tb1_J0079"
        strsql += ",tb1.J0081 as tb1_J0081"
        strsql += ",tb1.J0082 as tb1_J0082"
        strsql += ",tb1.J0083 as tb1_J0083"
        strsql += ",tb1.J0085 as tb1_J0085"
        strsql += ",tb1.J0086 as tb1_J0086"
        strsql += ",tb1.J0088 as tb1_J0088"
        strsql += ",tb1.J0089 as tb1_J0089"
        strsql += ",tb1.J0091 as tb1_J0091"
        strsql += ",tb1.J0092 as tb1_J0092"
        strsql += ",tb1.J0093 as tb1_J0093"
        strsql += ",tb1.J0095 as tb1_J0095"
        strsql += ",tb1.J0096 as tb1_J0096"
        strsql += ",tb1.J0098 as tb1_J0098"
        strsql += ",tb1.J0099 as tb1_J0099"
        strsql += ",tb1.J0101 as tb1_J0101"
        strsql += ",tb1.J0102 as tb1_J0102"
        strsql += ",tb1.J0103 as tb1_J0103"
        strsql += ",tb1.J0105 as tb1_J0105"
        strsql += ",tb1.J0106 as tb1_J0106"
        strsql += ",tb1.J0108 as tb1_J0108"
        strsql += ",tb1.J0109 as tb1_J0109"
        strsql += ",tb1.J0111 as tb1_J0111"
        strsql += ",tb1.J0112 as tb1_J0112"
        strsql += ",tb1.J0113 as tb1_J0113"
        strsql += ",tb1.J0115 as tb1_J0115"
        strsql += ",tb1.J0116 as tb1_J0116"
        strsql += ",tb1.J0118 as tb1_J0118"
        strsql += ",tb1.J0119 as tb1_J0119"
        strsql += ",tb1.J0121 as tb1_J0121"
        strsql += ",tb1.J0122 as tb1_J0122"
        strsql += ",tb1.J0123 as tb1_J0123"

        ' This group, together with J0161 to J0182 and J0191 to J0193 below, fills record 03 with
        ' 39 amounts in the order selected here.
        strsql += ",tb1.J0131 as tb1_J0131"
        strsql += ",tb1.J0132 as tb1_J0132"
        strsql += ",tb1.J0133 as tb1_J0133"
        strsql += ",tb1.J0135 as tb1_J0135"
        strsql += ",tb1.J0136 as tb1_J0136"
        strsql += ",tb1.J0137 as tb1_J0137"
        strsql += ",tb1.J0138 as tb1_J0138"
        strsql += ",tb1.J0139 as tb1_J0139"
        strsql += ",tb1.J0141 as tb1_J0141"
        strsql += ",tb1.J0142 as tb1_J0142"
        strsql += ",tb1.J0143 as tb1_J0143"
        strsql += ",tb1.J0145 as tb1_J0145"
        strsql += ",tb1.J0146 as tb1_J0146"
        strsql += ",tb1.J0147 as tb1_J0147"
        strsql += ",tb1.J0148 as tb1_J0148"
        strsql += ",tb1.J0149 as tb1_J0149"
        strsql += ",tb1.J0151 as tb1_J0151"
        strsql += ",tb1.J0152 as tb1_J0152"

        strsql += ",tb1.J0161 as tb1_J0161"
        strsql += ",tb1.J0162 as tb1_J0162"
        strsql += ",tb1.J0163 as tb1_J0163"
        strsql += ",tb1.J0165 as tb1_J0165"
        strsql += ",tb1.J0166 as tb1_J0166"
        strsql += ",tb1.J0167 as tb1_J0167"
        strsql += ",tb1.J0168 as tb1_J0168"
        strsql += ",tb1.J0169 as tb1_J0169"
        strsql += ",tb1.J0171 as tb1_J0171"
        strsql += ",tb1.J0172 as tb1_J0172"
        strsql += ",tb1.J0173 as tb1_J0173"
        strsql += ",tb1.J0175 as tb1_J0175"
        strsql += ",tb1.J0176 as tb1_J0176"
        strsql += ",tb1.J0177 as tb1_J0177"
        strsql += ",tb1.J0178 as tb1_J0178"
        strsql += ",tb1.J0179 as tb1_J0179"
        strsql += ",tb1.J0181 as tb1_J0181"
        strsql += ",tb1.J0182 as tb1_J0182"

        strsql += ",tb1.J0191 as tb1_J0191"
        strsql += ",tb1.J0192 as tb1_J0192"
        strsql += ",tb1.J0193 as tb1_J0193"

        ' The two WHERE variants below are identical except for the extra HCD condition in the
        ' second.
        strsql += " from JISY08A as tb1 "
        ' With a blank HCD argument, every HCD of the TCD is exported. Both variants also require
        ' a matching 保険者マスタ row, a 報告マスタ row whose J_FPD is 1, and an HCD outside the literal list
        ' 901 to 914. If 報告マスタ has no row for the pair, the subquery yields NULL, the comparison
        ' with 1 is not true, and the row is dropped. The year bounds are quoted with single
        ' quotes doubled. TCD goes through Val, so "13" and "013" both become 13 and non-numeric
        ' text becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strsql += " where " _
         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
         & "  and " _
         & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
         & " and " _
         & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
         & " and " _
         & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
         & "  and " _
         & "  HCD=tb1.HCD)=1 " _
         & "and " _
         & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' The same filter narrowed to one HCD, which is also converted with Val. For example,
            ' an argument of "0150" becomes HCD=150.
            strsql += " where " _
         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
         & "  and " _
         & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
         & "   and " _
         & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
         & " and " _
         & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
         & " and " _
         & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
         & "  and " _
         & "  HCD=tb1.HCD)=1 " _
         & "and " _
         & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Rows come out grouped by TCD, then HCD. This clause does not fix the order of the
        ' several NENDO rows of one TCD/HCD pair, so their order in the file is up to the
        ' database.
        strsql += " ORDER BY TCD ASC , HCD ASC "

        DJOY07032Ret = False

        ' Declared outside the Try so the Finally block can dispose it even when the constructor
        ' or a later step throws.
        Dim objstreamWriter As System.IO.StreamWriter = Nothing
        Try

            ' Reset before anything can fail, so the Finally check and the JISCNT update see only
            ' the rows written by this call.
            OUTCNT = 0

            ' False overwrites any existing file at gPATH. Code page 932 is Shift_JIS. The records
            ' consist of digits, signs and spaces, one byte each in this encoding, so each
            ' full-width record of 1024 characters takes 1024 bytes plus the line break.
            objstreamWriter = New System.IO.StreamWriter(gPATH, False, System.Text.Encoding.GetEncoding(932))

            objrs = dbj.ExecuteSql2(strsql)

            ' When the query returns nothing, the file is closed empty. The Finally block then
            ' deletes it because OUTCNT is still 0.
            If objrs.HasRows = True Then

                While objrs.Read

                    Dim strNENDO As String
                    Dim strOldHCD As String

                    Dim strKD As String

                    Dim ZZSHICHOSON As String
                    Dim ZZHOKENSHA As String
                    Dim strHOKENSHA As String

                    ' CDate here and Date.Parse below both need NENDO to be convertible to a date.
                    ' A value that is not raises an exception, which the Catch block rewraps with
                    ' the method name.
                    NENDO = CDate(objrs.Item("tb1_NENDO"))

                    ' Two-digit year for the keys of records 02 and 03. For example, a NENDO of
                    ' 2023-04-01 gives "23".
                    strNENDO = Date.Parse(objrs.Item("tb1_NENDO")).ToString("yy")

                    matidate = ""

                    ' TCD is padded to at least two digits, so 7 becomes "07". A value of 100 or
                    ' more keeps all its digits, lengthens the key and shifts every later field of
                    ' the record.
                    ZZSHICHOSON = Val(objrs.Item("tb1_TCD")).ToString("00")

                    '旧HCD
                    strOldHCD = Refer( _
                                       "保険者マスタ", "OLDHCD", "HCD=" & objrs.Item("tb1_HCD") & " and TCD=" & objrs.Item("tb1_TCD") _
                                     )

                    ' A stored OLDHCD of "0" is treated the same as no value, so both "0" and ""
                    ' fall through to the row's own HCD below.
                    If strOldHCD = "0" Then
                        strOldHCD = ""
                    Else
                    End If

                    ' Chooses the code placed in every record key: the OLDHCD value when one is
                    ' set, otherwise the row's HCD. For example, OLDHCD "0" with HCD 150 gives
                    ' 150, while OLDHCD "215" gives 215. Only the key changes; the rate choice
                    ' below still tests the row's own HCD.
                    If strOldHCD = "" Then
                        ZZHOKENSHA = objrs.Item("tb1_HCD")
                    Else
                        ZZHOKENSHA = strOldHCD
                    End If


                    '保険者種別
                    strHOKENSHA = Val(ZZHOKENSHA).ToString("000")

                    ' Today's date as yyMMdd, shared by all three records of a row. It is
                    ' recomputed for each row, so a run that crosses midnight writes different
                    ' dates for rows on either side.
                    matidate = Date.Today.ToString("yyMMdd")

                    '保険者区分を取得
                    strKD = Val(Refer2("保険者マスタ", "DIV", _
                                        "HCD=" & objrs.Item("tb1_HCD") & " and TCD=" & objrs.Item("tb1_TCD"))).ToString("0")


                    ' Picks the rate by the row's HCD read as a number. HCD 1 to 299 uses the 基礎率
                    ' row with 区分コード 09 for the same 年度, 300 to 887 uses 区分コード 13, and any other
                    ' HCD, such as 888 or 950, gets 0. Multiplying by 100000000 turns eight
                    ' decimal places into whole units, so a rate of 0.0123 becomes 1230000.
                    If objrs.Item("tb1_HCD") >= 1 And objrs.Item("tb1_HCD") <= 299 Then
                        ' The 年度 condition embeds the NENDO value as the reader returns it,
                        ' converted to text. It matches only if 基礎率 stores the year in that same
                        ' textual form.
                        KIHONGAKU_R = Refer2( _
                                                "基礎率", "率", _
                                                 "年度='" & objrs.Item("tb1_NENDO") & "'" _
                                                & " AND " _
                                                & "区分コード" & "=" & "09" _
                                              ) * 100000000 + 0

                    ElseIf objrs.Item("tb1_HCD") >= 300 And objrs.Item("tb1_HCD") <= 887 Then

                        KIHONGAKU_R = Refer2( _
                                                "基礎率", "率", _
                                                 "年度='" & objrs.Item("tb1_NENDO") & "'" _
                                                & " AND " _
                                                & "区分コード" & "=" & "13" _
                                              ) * 100000000 + 0

                    Else

                        ' Written in record 01 as "0000000000000".
                        KIHONGAKU_R = 0

                    End If


                    ' Cleared for every row, so the text written at the end of the loop holds only
                    ' this row's three records.
                    SR2 = ""

                    ' Record 01 builds its key fields itself, except the date, which is matidate:
                    ' year, prefecture, insurer and DIV. It uses the same sources as strNENDO,
                    ' ZZSHICHOSON, strHOKENSHA and strKD. A change to one set has to be repeated in
                    ' the other so the three records share one key.
                    SR2 += Date.Parse(objrs.Item("tb1_NENDO")).ToString("yy")
                    SR2 += Val(objrs.Item("tb1_TCD")).ToString("00")
                    SR2 += Val(ZZHOKENSHA).ToString("000")
                    SR2 += "01"
                    SR2 += matidate
                    ' Val turns a non-numeric or empty DIV into 0, and format "0" writes one digit
                    ' for values 0 to 9; a larger value would lengthen the key.
                    SR2 += Val(Refer2("保険者マスタ", "DIV", _
                                          "HCD=" & objrs.Item("tb1_HCD") & " and TCD=" & objrs.Item("tb1_TCD"))).ToString("0")

                    ' Keeps the amounts starting at the 101st character. The key is 2 + 2 + 3 + 2
                    ' + 6 + 1 = 16 characters, and 16 + 84 = 100.
                    SR2 += New String(" "c, 84)

                    ' Every amount field is 13 characters: "0" for zero or positive values, or "-"
                    ' for negative ones, followed by the absolute value padded to 12 digits. For
                    ' example, 56 gives "0000000000056" and -1234 gives "-000000001234". The
                    ' format rounds fractions away, and a value needing more than 12 digits widens
                    ' the field and shifts all later fields.
                    SR2 += If(KIHONGAKU_R >= 0, "0" & System.Math.Abs(Decimal.Parse(KIHONGAKU_R)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(KIHONGAKU_R)).ToString("000000000000"))

                    ' Only its position identifies each amount in the record. Inserting, removing
                    ' or reordering one of these lines changes the meaning of every field after
                    ' it.
                    SR2 += If(objrs.Item("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0011"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0012"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0013"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0015"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0016"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0017"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0017"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0018"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0019"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0021") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0021"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0021"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0022") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0022"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0022"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0023") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0023"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0023"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0025") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0025"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0025"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0026") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0026"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0026"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0027") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0027"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0027"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0028") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0028"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0028"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0029") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0029"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0029"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0031") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0031"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0031"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0032") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0032"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0032"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0033") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0033"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0033"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0035") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0035"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0035"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0036") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0036"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0036"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0037") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0037"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0037"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0038") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0038"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0038"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0039") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0039"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0039"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0041") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0041"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0041"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0042") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0042"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0042"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0043") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0043"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0043"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0045") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0045"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0045"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0046") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0046"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0046"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0047") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0047"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0047"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0048") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0048"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0048"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0049") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0049"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0049"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0051") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0051"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0051"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0052") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0052"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0052"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0053") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0053"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0053"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0055") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0055"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0055"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0056") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0056"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0056"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0057") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0057"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0057"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0058") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0058"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0058"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0059") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0059"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0059"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0061") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0061"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0061"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0062") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0062"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0062"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0063") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0063"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0063"))).ToString("000000000000"))

                    ' Pads record 01 to 1024 characters: 16 key + 84 spaces + 44 amounts × 13
                    ' (572) + 352 = 1024.
                    SR2 += New String(" "c, 352)
                    ' Ends record 01. Records 02 and 03 reuse the key values computed once above
                    ' rather than calling Refer2 again.
                    SR2 += vbNewLine
                    SR2 += strNENDO
                    SR2 += ZZSHICHOSON
                    SR2 += strHOKENSHA
                    ' Record type 02, with the same year, TCD, HCD, date and DIV key as record 01.
                    SR2 += "02"
                    SR2 += matidate
                    SR2 += strKD

                    ' The same 84-space gap, so record 02's amounts also begin at the 101st
                    ' character.
                    SR2 += New String(" "c, 84)

                    ' Record 02 holds 38 amounts, J0071 to J0123, in the same signed 13-character
                    ' format.
                    SR2 += If(objrs.Item("tb1_J0071") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0071"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0071"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0072") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0072"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0072"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0073") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0073"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0073"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0075") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0075"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0075"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0076") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0076"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0076"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0078") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0078"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0078"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0079") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0079"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0079"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0081") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0081"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0081"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0082") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0082"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0082"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0083") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0083"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0083"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0085") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0085"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0085"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0086") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0086"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0086"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0088") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0088"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0088"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0089") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0089"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0089"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0091") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0091"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0091"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0092") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0092"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0092"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0093") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0093"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0093"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0095") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0095"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0095"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0096") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0096"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0096"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0098") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0098"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0098"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0099") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0099"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0099"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0101") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0101"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0101"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0102") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0102"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0102"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0103") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0103"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0103"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0105") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0105"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0105"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0106") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0106"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0106"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0108") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0108"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0108"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0109") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0109"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0109"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0111") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0111"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0111"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0112") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0112"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0112"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0113") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0113"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0113"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0115") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0115"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0115"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0116") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0116"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0116"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0118") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0118"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0118"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0119") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0119"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0119"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0121") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0121"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0121"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0122") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0122"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0122"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0123") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0123"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0123"))).ToString("000000000000"))

                    ' 16 + 84 + 38 × 13 (494) + 430 = 1024 characters, matching the length of
                    ' record 01.
                    SR2 += New String(" "c, 430)
                    SR2 += vbNewLine
                    SR2 += strNENDO
                    SR2 += ZZSHICHOSON
                    SR2 += strHOKENSHA
                    ' Record type 03, keyed the same way as the other two.
                    SR2 += "03"
                    SR2 += matidate
                    SR2 += strKD

                    SR2 += New String(" "c, 84)


                    ' Record 03 takes J0131 to J0152 first, then J0161 to J0182 and J0191 to J0193
                    ' below, 39 amounts in all.
                    SR2 += If(objrs.Item("tb1_J0131") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0131"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0131"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0132") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0132"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0132"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0133") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0133"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0133"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0135") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0135"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0135"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0136") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0136"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0136"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0137") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0137"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0137"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0138") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0138"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0138"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0139") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0139"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0139"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0141") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0141"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0141"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0142") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0142"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0142"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0143") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0143"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0143"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0145") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0145"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0145"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0146") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0146"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0146"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0147") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0147"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0147"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0148") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0148"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0148"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0149") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0149"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0149"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0151") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0151"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0151"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0152") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0152"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0152"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0161") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0161"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0161"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0162") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0162"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0162"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0163") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0163"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0163"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0165") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0165"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0165"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0166") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0166"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0166"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0167") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0167"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0167"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0168") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0168"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0168"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0169") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0169"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0169"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0171") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0171"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0171"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0172") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0172"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0172"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0173") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0173"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0173"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0175") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0175"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0175"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0176") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0176"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0176"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0177") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0177"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0177"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0178") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0178"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0178"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0179") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0179"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0179"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0181") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0181"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0181"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0182") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0182"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0182"))).ToString("000000000000"))

                    SR2 += If(objrs.Item("tb1_J0191") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0191"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0191"))).ToString("000000000000"))
                    SR2 += If(objrs.Item("tb1_J0192") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0192"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0192"))).ToString("000000000000"))
                    ' Only J0193 is multiplied by 100000000 before formatting, the same scaling
                    ' the rate gets in record 01. A stored 0.5 is written as "0000050000000". The
                    ' sign test uses the unscaled value, which has the same sign.
                    SR2 += If(objrs.Item("tb1_J0193") >= 0, "0" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objrs.Item("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' 16 + 84 + 39 × 13 (507) + 417 = 1024 characters.
                    SR2 += New String(" "c, 417)

                    ' Gives record 03 its own line break, so the file ends with a line break after
                    ' the last row.
                    SR2 += vbNewLine
                    ' The row's three records are written together, only once the whole row has
                    ' been built.
                    objstreamWriter.Write(SR2)
                    ' Counts source rows, not lines. Each row adds three records, so 10 rows
                    ' produce 30 lines.
                    OUTCNT += 1

                End While

            Else

            End If

            'ファイルのクローズ
            objstreamWriter.Close()

            ' Leaving the Try this way runs the Finally block first, then continues at pr_exit.
            GoTo pr_exit

        Catch ex As Exception

            ' Prefixes the message with the method name and keeps the original exception as the
            ' inner exception. The Finally block still runs before the exception leaves the
            ' method.
            Throw New Exception("DJOY07032 " & ex.Message, ex)

        Finally
            ' Dispose also flushes buffered text, so on the error path the rows written before the
            ' failure stay in the file.
            If objstreamWriter IsNot Nothing Then objstreamWriter.Dispose()

            ' If no row was written, either because the result was empty or because the failure
            ' came before the first row, the file at gPATH is deleted. Callers then find no file
            ' rather than an empty one.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)

            Else
                ' Rows written by this call, including any written before a failure, are added to
                ' JISCNT, which accumulates across calls.
                JISCNT += OUTCNT
            End If

            ' The reader is disposed last, after the file has been closed and checked.
            If objrs IsNot Nothing Then
                objrs.Dispose()
            End If

        End Try

' Reached only through the GoTo after a normal finish; when an exception is rethrown, execution
' never gets here.
pr_exit:

        ' True means the export ran to the end, whether or not any rows matched. OUTCNT tells the
        ' two cases apart.
        DJOY07032Ret = True

        Return DJOY07032Ret

    End Function

End Class
