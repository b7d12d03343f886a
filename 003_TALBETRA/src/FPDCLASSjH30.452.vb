' Exports the rows of JISY092 that match a year range, a prefecture and optionally one insurer to
' a fixed-width Shift-JIS text file. The one function builds a SELECT whose columns all carry tb1_
' aliases, runs it through dbj, and turns each row into a block of four 1024-character lines,
' identifiers 01 to 04. All four lines share a header of year, prefecture, insurer number,
' identifier, today's date and DIV. The insurer number and DIV are looked up per row in 保険者マスタ
' through Refer and Refer2, and the 01 line also carries a rate taken from 基礎率 for that row's
' year. The class-level counters OUTCNT and JISCNT carry the row count out of the call, and the
' Finally block uses OUTCNT to decide whether the file is kept.
Imports TALBETRA.CmnMod
Imports TALBETRA.FuncCheck
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 精算値統計表用データ抽出＆出力処理
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gPATH"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <remarks></remarks>
    Public Function DJOY07013(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes one four-line block per JISY092 row in the chosen year range and prefecture to
        ' gPATH in Shift-JIS, overwriting that file. An empty insurer number exports every insurer
        ' in the prefecture. The number of blocks written is added to JISCNT, and the file is
        ' removed when nothing was written.
        Dim dbDataReader As Odbc.OdbcDataReader = Nothing
        ' The query is built here in three stages: the column list, then one of two WHERE clauses
        ' chosen by whether an insurer number was passed, then the ORDER BY. The second stage
        ' replaces the whole string with itself plus the clause, so the column list must already
        ' be complete by then.
        Dim SQLSTR As String = ""
        ' OUTSTR holds every line of one row's block at once. It is emptied at the start of each
        ' row and written in one piece, so it never holds more than four lines.
        Dim OUTSTR As String = ""

        ' Every column gets a tb1_ alias, and the reader is indexed only by these aliases, so
        ' renaming an alias means changing the matching reader lookups.
        SQLSTR = "select "
        ' The reader turns NENDO into a Date and into a two-digit year, and its raw value is also
        ' pasted into the 年度 condition of the 基礎率 lookup. Its stored form must therefore both
        ' parse as a date and match how 年度 is stored in 基礎率.
        SQLSTR += " tb1.NENDO as tb1_NENDO"
        ' TCD is read back twice per row: once for the two-digit prefecture field, and once inside
        ' the text conditions passed to Refer and Refer2 against 保険者マスタ.
        SQLSTR += ",tb1.TCD as tb1_TCD"
        ' HCD is the current insurer number. It goes into the conditions that look up OLDHCD and
        ' DIV, and it is written to the file only when no old number comes back from that lookup.
        SQLSTR += ",tb1.HCD as tb1_HCD"
        SQLSTR += ",tb1.NENDO  as tb1_NENDO "
        ' J0011 to J0062 feed the 01 line. The order of this select list does not affect the
        ' output, because every value is fetched by alias; only the order of the reader lookups
        ' further down fixes where a field lands.
        SQLSTR += ",tb1.J0011 as tb1_J0011"
        SQLSTR += ",tb1.J0012 as tb1_J0012"
        SQLSTR += ",tb1.J0013 as tb1_J0013"
        SQLSTR += ",tb1.J0015 as tb1_J0015"
        SQLSTR += ",tb1.J0016 as tb1_J0016"
        SQLSTR += ",tb1.J0017 as tb1_J0017"
        SQLSTR += ",tb1.J0018 as tb1_J0018"
        SQLSTR += ",tb1.J0019 as tb1_J0019"
        SQLSTR += ",tb1.J0021 as tb1_J0021"
        SQLSTR += ",tb1.J0022 as tb1_J0022"
        SQLSTR += ",tb1.J0023 as tb1_J0023"
        SQLSTR += ",tb1.J0025 as tb1_J0025"
        SQLSTR += ",tb1.J0026 as tb1_J0026"
        SQLSTR += ",tb1.J0027 as tb1_J0027"
        SQLSTR += ",tb1.J0028 as tb1_J0028"
        SQLSTR += ",tb1.J0029 as tb1_J0029"
        SQLSTR += ",tb1.J0031 as tb1_J0031"
        SQLSTR += ",tb1.J0032 as tb1_J0032"
        SQLSTR += ",tb1.J0033 as tb1_J0033"
        SQLSTR += ",tb1.J0035 as tb1_J0035"
        SQLSTR += ",tb1.J0036 as tb1_J0036"
        SQLSTR += ",tb1.J0037 as tb1_J0037"
        SQLSTR += ",tb1.J0038 as tb1_J0038"
        SQLSTR += ",tb1.J0039 as tb1_J0039"
        SQLSTR += ",tb1.J0041 as tb1_J0041"
        SQLSTR += ",tb1.J0042 as tb1_J0042"
        SQLSTR += ",tb1.J0043 as tb1_J0043"
        SQLSTR += ",tb1.J0045 as tb1_J0045"
        SQLSTR += ",tb1.J0046 as tb1_J0046"
        SQLSTR += ",tb1.J0047 as tb1_J0047"
        SQLSTR += ",tb1.J0048 as tb1_J0048"
        SQLSTR += ",tb1.J0049 as tb1_J0049"
        SQLSTR += ",tb1.J0051 as tb1_J0051"
        SQLSTR += ",tb1.J0052 as tb1_J0052"
        SQLSTR += ",tb1.J0053 as tb1_J0053"
        SQLSTR += ",tb1.J0055 as tb1_J0055"
        SQLSTR += ",tb1.J0056 as tb1_J0056"
        SQLSTR += ",tb1.J0057 as tb1_J0057"
        SQLSTR += ",tb1.J0058 as tb1_J0058"
        SQLSTR += ",tb1.J0059 as tb1_J0059"
        SQLSTR += ",tb1.J0061 as tb1_J0061"
        SQLSTR += ",tb1.J0062 as tb1_J0062"
        ' J0071 to J0122 feed the 02 line, in the order in which the reader lookups append them
        ' below.
        SQLSTR += ",tb1.J0071 as tb1_J0071"
        SQLSTR += ",tb1.J0072 as tb1_J0072"
        SQLSTR += ",tb1.J0073 as tb1_J0073"
        SQLSTR += ",tb1.J0075 as tb1_J0075"
        SQLSTR += ",tb1.J0076 as tb1_J0076"
        SQLSTR += ",tb1.J0078 as tb1_J0078"
        SQLSTR += ",tb1.J0079 as tb1_J0079"
        SQLSTR += ",tb1.J0081 as tb1_J0081"
        SQLSTR += ",tb1.J0082 as tb1_J0082"
        SQLSTR += ",tb1.J0083 as tb1_J0083"
        SQLSTR += ",tb1.J0085 as tb1_J0085"
        SQLSTR += ",tb1.J0086 as tb1_J0086"
        SQLSTR += ",tb1.J0088 as tb1_J0088"
        SQLSTR += ",tb1.J0089 as tb1_J0089"
        SQLSTR += ",tb1.J0091 as tb1_J0091"
        SQLSTR += ",tb1.J0092 as tb1_J0092"
        SQLSTR += ",tb1.J0093 as tb1_J0093"
        SQLSTR += ",tb1.J0095 as tb1_J0095"
        SQLSTR += ",tb1.J0096 as tb1_J0096"
        SQLSTR += ",tb1.J0098 as tb1_J0098"
        SQLSTR += ",tb1.J0099 as tb1_J0099"
        SQLSTR += ",tb1.J0101 as tb1_J0101"
        SQLSTR += ",tb1.J0102 as tb1_J0102"
        SQLSTR += ",tb1.J0103 as tb1_J0103"
        SQLSTR += ",tb1.J0105 as tb1_J0105"
        SQLSTR += ",tb1.J0106 as tb1_J0106"
        SQLSTR += ",tb1.J0108 as tb1_J0108"
        SQLSTR += ",tb1.J0109 as tb1_J0109"
        SQLSTR += ",tb1.J0111 as tb1_J0111"
        SQLSTR += ",tb1.J0112 as tb1_J0112"
        SQLSTR += ",tb1.J0113 as tb1_J0113"
        SQLSTR += ",tb1.J0115 as tb1_J0115"
        SQLSTR += ",tb1.J0116 as tb1_J0116"
        SQLSTR += ",tb1.J0118 as tb1_J0118"
        SQLSTR += ",tb1.J0119 as tb1_J0119"
        SQLSTR += ",tb1.J0121 as tb1_J0121"
        SQLSTR += ",tb1.J0122 as tb1_J0122"
        ' J0131 to J0193 feed the 03 line. J0193 is the only one of these that is multiplied
        ' before formatting.
        SQLSTR += ",tb1.J0131 as tb1_J0131"
        SQLSTR += ",tb1.J0132 as tb1_J0132"
        SQLSTR += ",tb1.J0133 as tb1_J0133"
        SQLSTR += ",tb1.J0135 as tb1_J0135"
        SQLSTR += ",tb1.J0136 as tb1_J0136"
        SQLSTR += ",tb1.J0137 as tb1_J0137"
        SQLSTR += ",tb1.J0138 as tb1_J0138"
        SQLSTR += ",tb1.J0139 as tb1_J0139"
        SQLSTR += ",tb1.J0141 as tb1_J0141"
        SQLSTR += ",tb1.J0142 as tb1_J0142"
        SQLSTR += ",tb1.J0143 as tb1_J0143"
        SQLSTR += ",tb1.J0145 as tb1_J0145"
        SQLSTR += ",tb1.J0146 as tb1_J0146"
        SQLSTR += ",tb1.J0147 as tb1_J0147"
        SQLSTR += ",tb1.J0148 as tb1_J0148"
        SQLSTR += ",tb1.J0149 as tb1_J0149"
        SQLSTR += ",tb1.J0151 as tb1_J0151"
        SQLSTR += ",tb1.J0152 as tb1_J0152"
        SQLSTR += ",tb1.J0161 as tb1_J0161"
        SQLSTR += ",tb1.J0162 as tb1_J0162"
        SQLSTR += ",tb1.J0163 as tb1_J0163"
        SQLSTR += ",tb1.J0165 as tb1_J0165"
        SQLSTR += ",tb1.J0166 as tb1_J0166"
        SQLSTR += ",tb1.J0167 as tb1_J0167"
        SQLSTR += ",tb1.J0168 as tb1_J0168"
        SQLSTR += ",tb1.J0169 as tb1_J0169"
        SQLSTR += ",tb1.J0171 as tb1_J0171"
        SQLSTR += ",tb1.J0172 as tb1_J0172"
        SQLSTR += ",tb1.J0173 as tb1_J0173"
        SQLSTR += ",tb1.J0175 as tb1_J0175"
        SQLSTR += ",tb1.J0176 as tb1_J0176"
        SQLSTR += ",tb1.J0177 as tb1_J0177"
        SQLSTR += ",tb1.J0178 as tb1_J0178"
        SQLSTR += ",tb1.J0179 as tb1_J0179"
        SQLSTR += ",tb1.J0181 as tb1_J0181"
        SQLSTR += ",tb1.J0182 as tb1_J0182"
        SQLSTR += ",tb1.J0191 as tb1_J0191"
        SQLSTR += ",tb1.J0192 as tb1_J0192"
        SQLSTR += ",tb1.J0193 as tb1_J0193"
        ' The ten flag columns are concatenated to form the body of the 04 line. Changing their
        ' number or order changes both the content and the width of that line.
        SQLSTR += ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        SQLSTR += ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        SQLSTR += ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        SQLSTR += ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        SQLSTR += ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        SQLSTR += ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        SQLSTR += ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        SQLSTR += ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        SQLSTR += ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        SQLSTR += ",tb1.入力フラグ10 AS tb1_入力フラグ10"
        ' The tb1 alias is referred to by the WHERE clause and by both correlated subqueries
        ' below, so renaming it means changing all of them together.
        SQLSTR += " from JISY092 as tb1 "
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer given, every insurer of the prefecture is exported. Both years are
            ' passed as quoted literals with single quotes doubled, so they must match the form
            ' NENDO is stored in. The prefecture goes through Val, so only the number Val reads
            ' from it reaches the SQL, and non-numeric input becomes 0. Rows are kept only if the
            ' insurer exists in 保険者マスタ and its 報告マスタ entry has J_FPD = 1. Insurer numbers 901 to
            ' 914 are always left out.
            SQLSTR = SQLSTR & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                & " and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and " & " HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter, narrowed to one insurer. The insurer number also goes through Val, so
            ' leading zeros are dropped before it reaches the SQL.
            SQLSTR = SQLSTR & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                & " and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " _
                & " and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and " & " HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Rows come out by prefecture, then insurer. NENDO is not part of the order, so when the
        ' range covers several years, the year order within one insurer is whatever the database
        ' returns.
        SQLSTR += " ORDER BY TCD ASC , HCD ASC "
        DJOY07013 = False

        ' The writer is declared outside the Try so that the Finally block can reach it. It stays
        ' Nothing when the constructor throws, for example on a bad path, and the Finally block
        ' checks for that before disposing.
        Dim fs1 As System.IO.StreamWriter = Nothing
        ' Everything from the encoding lookup to the final Close sits in one Try. A bad path, a
        ' failed query or a non-numeric column in any row all end the export through the same
        ' Catch and Finally.
        Try
            ' Code page 932 is Shift-JIS. Apart from the flag values, everything written is ASCII
            ' digits, signs and spaces, so those parts take one byte per character.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT counts database rows, each written as four lines. It is reset on every call
            ' because the Finally block uses it to decide whether to delete the file.
            OUTCNT = 0
            ' Opening with append False truncates any existing file at gPATH. The file is created
            ' before the query runs, and the Finally block removes it again when no record was
            ' written.
            fs1 = New System.IO.StreamWriter(gPATH, False, enc)

            ' データベース処理
            dbDataReader = dbj.ExecuteSql2(SQLSTR)
            ' With no rows the loop is skipped, OUTCNT stays 0 and the file is deleted in Finally.
            If dbDataReader.HasRows Then

                ' Read advances one row at a time in TCD, HCD order. For each row, the lookups for
                ' the old insurer number, DIV and the rate are made before any text is built, so a
                ' failing lookup stops the export before that row is written.
                While dbDataReader.Read

                    'ここでレコード分ループ

                    Dim DATE_TB1_NENDO As Date = dbDataReader("tb1_NENDO") '年月
                    ' NENDO must parse as a date under the current culture, and only its two-digit
                    ' year is written, so 2018/04/01 gives "18".
                    Dim ﾈﾝ As String = Date.Parse(dbDataReader("tb1_NENDO")).ToString("yy") '年月
                    ' The prefecture code is padded to two digits, so 7 gives "07". A three-digit
                    ' value would widen the header.
                    Dim TCD As String = Val(dbDataReader("tb1_TCD")).ToString("00")
                    '                保険者番号取得時は、旧保険者番号を採用
                    Dim HCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dbDataReader("tb1_HCD") & " and TCD=" & dbDataReader("tb1_TCD"))
                    ' An OLDHCD of "0" or empty means there is no old number, so the current HCD
                    ' is used instead.
                    If HCD = "0" Then HCD = ""


                    ' When the lookup returns no old number, the reader's own HCD object is used.
                    ' Otherwise the old number replaces it, so HCD 12 with an OLDHCD of 7 is
                    ' written as "007", while the SQL filter and the DIV lookup still use 12.
                    Dim ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String = If(HCD = "", dbDataReader("tb1_HCD"), HCD)
                    ' The insurer number is padded to three digits, so 5 gives "005".
                    Dim ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ3 As String = Val(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString("000")
                    ' Date, DIV and the padded codes are built once here for the 02, 03 and 04
                    ' lines. The 01 line builds the same fields with its own calls, so a format
                    ' change must be made in both places.
                    Dim DATE_SYOR As String = Date.Today.ToString("yyMMdd")
                    ' DIV is written as a single digit. Val turns empty or non-numeric text into
                    ' 0, and a value of 10 or more widens the header.
                    Dim DIV As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbDataReader("tb1_HCD") & " and TCD=" & dbDataReader("tb1_TCD"))).ToString("0")

                    ' The rate for this row's year with category code 09 is scaled by 10^8 so that
                    ' eight decimal places survive the integer-only field. A rate of 0.1234 is
                    ' written as "0000012340000".
                    Dim ﾌﾀﾞﾝ金_A As String = Refer2("基礎率", "率", "年度='" & dbDataReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 + 0
                    ' The block starts empty for each row, so nothing from the previous row's four
                    ' lines carries over into this one.
                    OUTSTR = ""
                    ' The two-character year field is parsed from NENDO in the same way as ﾈﾝ, so
                    ' both give the same text.
                    OUTSTR += Date.Parse(dbDataReader("tb1_NENDO")).ToString("yy") '年 
                    ' The two-digit prefecture field; Val of a stored 13 gives "13", and of 7
                    ' gives "07".
                    OUTSTR += Val(dbDataReader("tb1_TCD")).ToString("00")
                    ' The three-digit insurer field is taken from the old number when there is
                    ' one, in the same way as ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ3.
                    OUTSTR += Val(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString("000") ' 保険者番号
                    ' The two-character identifier tells apart the four lines of one block; the
                    ' lines that follow use 02, 03 and 04 in that fixed order.
                    OUTSTR += "01" ' 識別コード
                    ' The six-digit processing date comes from DATE_SYOR, which is taken from the
                    ' system clock inside the loop, so it is evaluated again for each row.
                    OUTSTR += DATE_SYOR
                    ' The one-digit DIV field; this second Refer2 call uses the same table, column
                    ' and condition as the call that filled DIV.
                    OUTSTR += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbDataReader("tb1_HCD") & " and TCD=" & dbDataReader("tb1_TCD"))).ToString("0")


                    ' Every output line is 1024 characters before its CRLF. Each starts with a
                    ' 16-character header (year 2, prefecture 2, insurer 3, identifier 2, date 6,
                    ' DIV 1) and 84 spaces. For identifier 01, 43 signed fields of 13 characters
                    ' follow, then padding: 16 + 84 + 559 + 365 = 1024. Adding or removing a field
                    ' means changing the trailing space count by 13.
                    OUTSTR += New String(" ", 84) '空白

                    ' Each number is a sign character followed by the magnitude zero-padded to 12
                    ' digits, 13 characters in all. The sign is "0" for zero or positive and "-"
                    ' for negative, so -1500 becomes "-000000001500" and 1500 becomes
                    ' "0000000001500". A magnitude of 10^12 or more prints extra digits and widens
                    ' the line, and the integer format rounds away any fraction.
                    OUTSTR += If(ﾌﾀﾞﾝ金_A >= 0, "0" & Math.Abs(Decimal.Parse(ﾌﾀﾞﾝ金_A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ﾌﾀﾞﾝ金_A)).ToString("000000000000"))


                    ' The column is compared as an Object, then turned into text and parsed back
                    ' as Decimal. It must therefore be non-null and numeric, because a NULL or
                    ' non-numeric value throws and stops the whole export.
                    OUTSTR += If(dbDataReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0011"))).ToString("000000000000"))

                    ' Field positions are fixed only by the order of these lines. In the 01 line
                    ' the rate takes characters 101 to 113, J0011 takes 114 to 126, and J0012
                    ' takes 127 to 139, each field 13 characters on.
                    OUTSTR += If(dbDataReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0012"))).ToString("000000000000"))

                    ' A stored 0 takes the first branch and is written as "0000000000000". A value
                    ' such as -0.4 takes the second branch, but its magnitude formats as twelve
                    ' zeros, so it is written as "-000000000000".
                    OUTSTR += If(dbDataReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0013"))).ToString("000000000000"))

                    ' The column numbers jump from J0013 to J0015, but the fields are packed with
                    ' no gap, so J0015 is the fifth field of the line, at characters 153 to 165.
                    OUTSTR += If(dbDataReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0015"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0016"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0017"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0018"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0019"))).ToString("000000000000"))

                    ' J0021 is the tenth field of the 01 line, at characters 218 to 230.
                    OUTSTR += If(dbDataReader("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0021"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0022"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0023"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0025"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0026"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0027"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0028"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0029"))).ToString("000000000000"))

                    ' J0031 is the eighteenth field of the 01 line, at characters 322 to 334.
                    OUTSTR += If(dbDataReader("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0031"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0032"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0033"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0035"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0036"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0037"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0038"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0039"))).ToString("000000000000"))

                    ' J0041 is the twenty-sixth field of the 01 line, at characters 426 to 438.
                    OUTSTR += If(dbDataReader("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0041"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0042"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0043"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0045"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0046"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0047"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0048"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0049"))).ToString("000000000000"))

                    ' J0051 is the thirty-fourth field of the 01 line, at characters 530 to 542.
                    OUTSTR += If(dbDataReader("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0051"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0052"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0053"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0055"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0056"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0057"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0058"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0059"))).ToString("000000000000"))

                    ' J0061 is the forty-second field of the 01 line, at characters 634 to 646.
                    OUTSTR += If(dbDataReader("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0061"))).ToString("000000000000"))

                    ' J0062 is the forty-third and last data field of the 01 line, at characters
                    ' 647 to 659. The padding that follows starts at 660.
                    OUTSTR += If(dbDataReader("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0062"))).ToString("000000000000"))


                    ' The trailing spaces fill characters 660 to 1024. If the field count changes,
                    ' this number must move by 13 per field or the line width changes.
                    OUTSTR += New String(" ", 365) '空白

                    ' Each database row yields four CRLF-terminated lines, identifiers 01 to 04,
                    ' that share the same header fields.
                    OUTSTR += vbCrLf


                    ' The 02 header reuses the values computed once for this row, so it matches
                    ' the 01 header field for field except for the identifier.
                    OUTSTR += ﾈﾝ '年 
                    ' TCD here is the already padded two-digit text, not the raw reader value.
                    OUTSTR += TCD
                    ' The padded three-digit insurer number, chosen from the old or current number
                    ' above.
                    OUTSTR += ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ3 ' 保険者番号
                    ' The 02 identifier keeps the same position in the header, characters 8 and 9.
                    OUTSTR += "02" ' 識別コード
                    ' The same six-digit processing date as the 01 line of this row.
                    OUTSTR += DATE_SYOR
                    ' The one-digit DIV, computed once per row from the same lookup as the 01
                    ' line.
                    OUTSTR += DIV
                    ' With the same 84-space gap, the first data field of the 02 line again starts
                    ' at character 101.
                    OUTSTR += New String(" ", 84) '空白

                    ' Unlike the 01 line, the 02 line has no rate field, so its data starts
                    ' directly after the 84 spaces.
                    OUTSTR += If(dbDataReader("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0071"))).ToString("000000000000"))

                    ' J0071 fills characters 101 to 113 of the 02 line, so J0072 takes 114 to 126.
                    OUTSTR += If(dbDataReader("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0072"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0073"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0075"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0076"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0078"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0079"))).ToString("000000000000"))

                    ' J0081 is the eighth field of the 02 line, at characters 192 to 204.
                    OUTSTR += If(dbDataReader("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0081"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0082"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0083"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0085"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0086"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0088"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0089"))).ToString("000000000000"))

                    ' J0091 is the fifteenth field of the 02 line, at characters 283 to 295.
                    OUTSTR += If(dbDataReader("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0091"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0092"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0093"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0095"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0096"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0098"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0099"))).ToString("000000000000"))

                    ' J0101 is the twenty-second field of the 02 line, at characters 374 to 386.
                    OUTSTR += If(dbDataReader("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0101"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0102"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0103"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0105"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0106"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0108"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0109"))).ToString("000000000000"))

                    ' J0111 is the twenty-ninth field of the 02 line, at characters 465 to 477.
                    OUTSTR += If(dbDataReader("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0111"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0112"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0113"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0115"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0116"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0118"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0119"))).ToString("000000000000"))

                    ' J0121 is the thirty-sixth field of the 02 line, at characters 556 to 568.
                    OUTSTR += If(dbDataReader("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0121"))).ToString("000000000000"))

                    ' J0122 is the thirty-seventh and last field of the 02 line, ending at
                    ' character 581.
                    OUTSTR += If(dbDataReader("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0122"))).ToString("000000000000"))


                    ' 37 signed fields of 13 characters, so 100 + 481 + 443 = 1024. Keep the sum
                    ' at 1024 when fields change.
                    OUTSTR += New String(" ", 443) '空白

                    ' The CRLF ends the 02 line and is not counted in its 1024 characters, so each
                    ' line takes 1026 characters in the file.
                    OUTSTR += vbCrLf

                    ' The 03 header is built from the same row variables as the 02 header, so all
                    ' four lines of a block agree on year, prefecture, insurer, date and DIV.
                    OUTSTR += ﾈﾝ '年 
                    OUTSTR += TCD
                    OUTSTR += ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ3 ' 保険者番号
                    ' The identifier 03 marks the line that carries J0131 to J0193.
                    OUTSTR += "03"
                    OUTSTR += DATE_SYOR
                    OUTSTR += DIV
                    ' The 84 spaces again bring the first data field to character 101.
                    OUTSTR += New String(" ", 84) '空白

                    ' J0131 is the first field of the 03 line, at characters 101 to 113, and the
                    ' rest follow in the order of these lines.
                    OUTSTR += If(dbDataReader("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0131"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0132"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0133"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0135"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0136"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0137"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0138"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0139"))).ToString("000000000000"))

                    ' J0141 is the ninth field of the 03 line, at characters 205 to 217.
                    OUTSTR += If(dbDataReader("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0141"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0142"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0143"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0145"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0146"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0147"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0148"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0149"))).ToString("000000000000"))

                    ' J0151 is the seventeenth field of the 03 line, at characters 309 to 321.
                    OUTSTR += If(dbDataReader("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0151"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0152"))).ToString("000000000000"))

                    ' J0161 follows J0152 directly. It is the nineteenth field of the 03 line, at
                    ' characters 335 to 347.
                    OUTSTR += If(dbDataReader("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0161"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0162"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0163"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0165"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0166"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0167"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0168"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0169"))).ToString("000000000000"))

                    ' J0171 is the twenty-seventh field of the 03 line, at characters 439 to 451.
                    OUTSTR += If(dbDataReader("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0171"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0172"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0173"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0175"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0176"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0177"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0178"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0179"))).ToString("000000000000"))

                    ' J0181 is the thirty-fifth field of the 03 line, at characters 543 to 555.
                    OUTSTR += If(dbDataReader("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0181"))).ToString("000000000000"))

                    OUTSTR += If(dbDataReader("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0182"))).ToString("000000000000"))

                    ' J0191 is the thirty-seventh field of the 03 line, at characters 569 to 581.
                    OUTSTR += If(dbDataReader("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0191"))).ToString("000000000000"))

                    ' J0192 is the thirty-eighth field, at characters 582 to 594, which leaves 595
                    ' to 607 for the scaled J0193.
                    OUTSTR += If(dbDataReader("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0192"))).ToString("000000000000"))

                    ' Only J0193 is scaled by 10^8 like the rate, so 0.05 is written as
                    ' "0000005000000". The other J columns are written as stored.
                    OUTSTR += If(dbDataReader("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbDataReader("tb1_J0193") * 100000000)).ToString("000000000000"))


                    ' 39 signed fields of 13 characters, so 100 + 507 + 417 = 1024.
                    OUTSTR += New String(" ", 417) '空白

                    ' The CRLF ends the 03 line; the 04 line of the same block follows at once.
                    OUTSTR += vbCrLf

                    ' The 04 header repeats the same year, prefecture and insurer text as the
                    ' three lines before it.
                    OUTSTR += ﾈﾝ '年 
                    OUTSTR += TCD
                    OUTSTR += ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ3 ' 保険者番号
                    ' The 04 identifier marks the line that carries the flags instead of numeric
                    ' fields.
                    OUTSTR += "04"
                    OUTSTR += DATE_SYOR
                    OUTSTR += DIV
                    ' After the 84 spaces, the first flag starts at character 101.
                    OUTSTR += New String(" ", 84) '空白

                    ' Flags are appended exactly as stored, with no padding or formatting, so
                    ' their length goes straight into the line length.
                    OUTSTR &= dbDataReader("tb1_入力フラグ01")
                    ' Each flag lands at the next character only when every flag before it is
                    ' exactly one character. A shorter or longer value moves all later flags and
                    ' the padding.
                    OUTSTR &= dbDataReader("tb1_入力フラグ02")
                    OUTSTR &= dbDataReader("tb1_入力フラグ03")
                    OUTSTR &= dbDataReader("tb1_入力フラグ04")
                    OUTSTR &= dbDataReader("tb1_入力フラグ05")
                    ' With one-character flags, the fifth flag sits at character 105.
                    OUTSTR &= dbDataReader("tb1_入力フラグ06")
                    OUTSTR &= dbDataReader("tb1_入力フラグ07")
                    OUTSTR &= dbDataReader("tb1_入力フラグ08")
                    OUTSTR &= dbDataReader("tb1_入力フラグ09")
                    ' With one-character flags, the tenth flag sits at character 110, and the
                    ' padding starts at 111.
                    OUTSTR &= dbDataReader("tb1_入力フラグ10")

                    ' 100 + 10 + 914 = 1024, so this line keeps its width only when each of the
                    ' ten flags is exactly one character.
                    OUTSTR += New String(" ", 914) '空白
                    ' The CRLF ends the 04 line and the block. The next row's block starts
                    ' directly after it, so a file of n rows holds 4n lines.
                    OUTSTR += vbCrLf

                    ' All four lines of a record go out in a single Write, so a failure while
                    ' building a record writes none of its lines.
                    fs1.Write(OUTSTR)

                    ' The count goes up only after the Write, so a row that throws while its text
                    ' is built is not counted. It counts rows, not lines.
                    OUTCNT = OUTCNT + 1


                End While

            End If

            ' Closing here flushes the writer, and this point is reached only when no exception
            ' occurred.
            fs1.Close()

        Catch ex As Exception
            ' The method name is prefixed and the original exception is kept as the inner
            ' exception. A failure reaches the caller only as this exception, never as a False
            ' return.
            Throw New Exception("DJOY07013 " & ex.Message, ex)
        Finally
            ' Dispose also closes the writer, which matters when an exception skipped the Close
            ' inside the Try. Disposing here, before the existence check, also releases the handle
            ' so the file can be deleted.
            If fs1 IsNot Nothing Then fs1.Dispose()
            'ここで件数確認
            If OUTCNT = 0 And IO.File.Exists(gPATH) = True Then
                ' The file is removed only when OUTCNT is 0. If an exception occurs after some
                ' rows were written, OUTCNT is above 0, so the partly written file stays and the
                ' Else branch runs.
                IO.File.Delete(gPATH)
            Else
                ' JISCNT is not reset here, so it accumulates across calls: a call that writes 3
                ' rows after an earlier call that wrote 5 leaves it at 8, provided it started at
                ' 0.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed on every path, including failures.
            If Not (dbDataReader Is Nothing) Then
                ' The Finally block, this disposal included, runs before the wrapped exception
                ' from the Catch reaches the caller.
                dbDataReader.Dispose()
            End If

        End Try

        ' True is returned whenever no exception occurred, including when no rows matched and the
        ' file was removed.
        DJOY07013 = True

    End Function

End Class
