' Exports one fixed-width text file of financial figures from table JISY1011 for a range of fiscal
' years and one prefecture code, optionally narrowed to one insurer code. DJOY090121 builds the
' query text and reads the rows through the class's dbj reader. For each row it writes six
' consecutive records, numbered 01 to 06, each holding the same 16-character key and fifteen
' signed 13-character amounts taken from one column group. Lookups into 保険者マスタ go through Refer
' and Refer2 on every row. The class counters OUTCNT and JISCNT are shared state: OUTCNT is reset
' at the start and counts rows written, and it is added into JISCNT only when it ends above zero;
' otherwise the output file is removed.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Data.Odbc
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the file has been handled; any failure is rethrown wrapped with the method
    ''' name, so callers never receive False. The two year arguments are embedded as quoted literals
    ''' with single quotes doubled. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go through Val, so "07" becomes
    ''' 7, and a blank or non-numeric prefecture code becomes 0.
    ''' </summary>
    Public Function DJOY090121(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objcmd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""

        ' Selects the key columns plus 90 amount columns J0abc, where a is 2, 3 or 5, b runs 1 to
        ' 5 and c runs 1 to 6. The last digit c decides which of the six output records a column
        ' lands in. Each column is aliased with a tb1_ prefix, and the loop reads them back by
        ' exactly these aliases, so renaming an alias means changing both places.
        strSQL = "select "                                    '抽出SQL
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0211 as tb1_J0211"
        strSQL = strSQL & ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL & ",tb1.J0231 as tb1_J0231"
        strSQL = strSQL & ",tb1.J0241 as tb1_J0241"
        strSQL = strSQL & ",tb1.J0251 as tb1_J0251"
        strSQL = strSQL & ",tb1.J0311 as tb1_J0311"
        strSQL = strSQL & ",tb1.J0321 as tb1_J0321"
        strSQL = strSQL & ",tb1.J0331 as tb1_J0331"
        strSQL = strSQL & ",tb1.J0341 as tb1_J0341"
        strSQL = strSQL & ",tb1.J0351 as tb1_J0351"
        strSQL = strSQL & ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL & ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL & ",tb1.J0531 as tb1_J0531"
        strSQL = strSQL & ",tb1.J0541 as tb1_J0541"
        strSQL = strSQL & ",tb1.J0551 as tb1_J0551"
        strSQL = strSQL & ",tb1.J0212 as tb1_J0212"
        strSQL = strSQL & ",tb1.J0222 as tb1_J0222"
        strSQL = strSQL & ",tb1.J0232 as tb1_J0232"
        strSQL = strSQL & ",tb1.J0242 as tb1_J0242"
        strSQL = strSQL & ",tb1.J0252 as tb1_J0252"
        strSQL = strSQL & ",tb1.J0312 as tb1_J0312"
        strSQL = strSQL & ",tb1.J0322 as tb1_J0322"
        strSQL = strSQL & ",tb1.J0332 as tb1_J0332"
        strSQL = strSQL & ",tb1.J0342 as tb1_J0342"
        strSQL = strSQL & ",tb1.J0352 as tb1_J0352"
        strSQL = strSQL & ",tb1.J0512 as tb1_J0512"
        strSQL = strSQL & ",tb1.J0522 as tb1_J0522"
        strSQL = strSQL & ",tb1.J0532 as tb1_J0532"
        strSQL = strSQL & ",tb1.J0542 as tb1_J0542"
        strSQL = strSQL & ",tb1.J0552 as tb1_J0552"
        strSQL = strSQL & ",tb1.J0213 as tb1_J0213"
        strSQL = strSQL & ",tb1.J0223 as tb1_J0223"
        strSQL = strSQL & ",tb1.J0233 as tb1_J0233"
        strSQL = strSQL & ",tb1.J0243 as tb1_J0243"
        strSQL = strSQL & ",tb1.J0253 as tb1_J0253"
        strSQL = strSQL & ",tb1.J0313 as tb1_J0313"
        strSQL = strSQL & ",tb1.J0323 as tb1_J0323"
        strSQL = strSQL & ",tb1.J0333 as tb1_J0333"
        strSQL = strSQL & ",tb1.J0343 as tb1_J0343"
        strSQL = strSQL & ",tb1.J0353 as tb1_J0353"
        strSQL = strSQL & ",tb1.J0513 as tb1_J0513"
        strSQL = strSQL & ",tb1.J0523 as tb1_J0523"
        strSQL = strSQL & ",tb1.J0533 as tb1_J0533"
        strSQL = strSQL & ",tb1.J0543 as tb1_J0543"
        strSQL = strSQL & ",tb1.J0553 as tb1_J0553"
        strSQL = strSQL & ",tb1.J0214 as tb1_J0214"
        strSQL = strSQL & ",tb1.J0224 as tb1_J0224"
        strSQL = strSQL & ",tb1.J0234 as tb1_J0234"
        strSQL = strSQL & ",tb1.J0244 as tb1_J0244"
        strSQL = strSQL & ",tb1.J0254 as tb1_J0254"
        strSQL = strSQL & ",tb1.J0314 as tb1_J0314"
        strSQL = strSQL & ",tb1.J0324 as tb1_J0324"
        strSQL = strSQL & ",tb1.J0334 as tb1_J0334"
        strSQL = strSQL & ",tb1.J0344 as tb1_J0344"
        strSQL = strSQL & ",tb1.J0354 as tb1_J0354"
        strSQL = strSQL & ",tb1.J0514 as tb1_J0514"
        strSQL = strSQL & ",tb1.J0524 as tb1_J0524"
        strSQL = strSQL & ",tb1.J0534 as tb1_J0534"
        strSQL = strSQL & ",tb1.J0544 as tb1_J0544"
        strSQL = strSQL & ",tb1.J0554 as tb1_J0554"
        strSQL = strSQL & ",tb1.J0215 as tb1_J0215"
        strSQL = strSQL & ",tb1.J0225 as tb1_J0225"
        strSQL = strSQL & ",tb1.J0235 as tb1_J0235"
        strSQL = strSQL & ",tb1.J0245 as tb1_J0245"
        strSQL = strSQL & ",tb1.J0255 as tb1_J0255"
        strSQL = strSQL & ",tb1.J0315 as tb1_J0315"
        strSQL = strSQL & ",tb1.J0325 as tb1_J0325"
        strSQL = strSQL & ",tb1.J0335 as tb1_J0335"
        strSQL = strSQL & ",tb1.J0345 as tb1_J0345"
        strSQL = strSQL & ",tb1.J0355 as tb1_J0355"
        strSQL = strSQL & ",tb1.J0515 as tb1_J0515"
        strSQL = strSQL & ",tb1.J0525 as tb1_J0525"
        strSQL = strSQL & ",tb1.J0535 as tb1_J0535"
        strSQL = strSQL & ",tb1.J0545 as tb1_J0545"
        strSQL = strSQL & ",tb1.J0555 as tb1_J0555"
        strSQL = strSQL & ",tb1.J0216 as tb1_J0216"
        strSQL = strSQL & ",tb1.J0226 as tb1_J0226"
        strSQL = strSQL & ",tb1.J0236 as tb1_J0236"
        strSQL = strSQL & ",tb1.J0246 as tb1_J0246"
        strSQL = strSQL & ",tb1.J0256 as tb1_J0256"
        strSQL = strSQL & ",tb1.J0316 as tb1_J0316"
        strSQL = strSQL & ",tb1.J0326 as tb1_J0326"
        strSQL = strSQL & ",tb1.J0336 as tb1_J0336"
        strSQL = strSQL & ",tb1.J0346 as tb1_J0346"
        strSQL = strSQL & ",tb1.J0356 as tb1_J0356"
        strSQL = strSQL & ",tb1.J0516 as tb1_J0516"
        strSQL = strSQL & ",tb1.J0526 as tb1_J0526"
        strSQL = strSQL & ",tb1.J0536 as tb1_J0536"
        strSQL = strSQL & ",tb1.J0546 as tb1_J0546"
        strSQL = strSQL & ",tb1.J0556 as tb1_J0556"
        ' JISY1011 is the only table the amounts come from; the master tables appear only in the
        ' WHERE conditions and in the per-row Refer lookups.
        strSQL = strSQL & " from JISY1011 as tb1 "

        ' A blank insurer code exports every insurer of the prefecture, and otherwise the else
        ' branch adds an HCD filter for one insurer. Both branches share the other conditions. The
        ' insurer must exist in 保険者マスタ for the same prefecture, and its 報告マスタ row must have J_FPD
        ' equal to 1; a missing row yields NULL and no match. HCD must not be one of the text
        ' codes 901 to 914, and DIV must equal 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                        & "   and   tb1.DIV=" & "01" & ""
        Else
            ' The insurer code is written as a number after Val, so "012" and "12" produce the
            ' same SQL text. The exclusion list, by contrast, compares HCD with quoted text.
            strSQL = strSQL & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                            & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                            & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" _
                            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                            & "   and   tb1.DIV=" & "01" & " "
        End If

        ' Rows come out ordered by prefecture and then insurer, which fixes the order of the
        ' six-record blocks in the file. When the range covers several fiscal years, this clause
        ' leaves the years of one insurer unordered.
        strSQL = strSQL & " ORDER BY TCD ASC" & " , HCD ASC "

        DJOY090121 = False

        Dim objStreamWriter As StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Every character this method writes (digits, spaces, the
            ' minus sign and CRLF) is one byte in it, so the character widths below are also byte
            ' widths.
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset before the file is opened, so the Finally block judges only this
            ' call's output.
            OUTCNT = 0
            ' Passing False for append overwrites any existing file at gPATH rather than extending
            ' it.
            objStreamWriter = New StreamWriter(gPATH, False, sjis)
            ' ExecuteSql2 hands back an open OdbcDataReader, which is disposed in Finally after
            ' the writer.
            objcmd = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped and OUTCNT stays 0, so Finally deletes the empty
            ' file just created.
            If objcmd.HasRows Then
                While objcmd.Read
                    Dim DT As Date
                    DT = CDate(objcmd.Item("tb1_NENDO"))

                    Dim KEY_0 As String         '会計年度ＨＤ
                    Dim KEY_1 As String         '当センターコード
                    Dim KEY_99 As String        '旧保険者コード
                    Dim KEY_98 As String        '保険者コード
                    Dim KEY_2 As String         '保険者番号
                    Dim KEY_3 As String         '作成年月日
                    Dim KEY_4 As String         '集計区分

                    ' KEY_0 to KEY_4 build the key that opens records 02 to 06: a 2-digit year,
                    ' 2-digit prefecture, 3-digit insurer, a 2-digit record number written
                    ' literally per record, a 6-digit creation date and a 1-digit DIV, 16
                    ' characters in all. A NENDO that parses to a date in 2018 gives "18"; a value
                    ' Date.Parse cannot read throws and ends the export.
                    KEY_0 = Date.Parse(objcmd.Item("tb1_NENDO")).ToString("yy")
                    ' Val followed by the "00" format pads a prefecture code of 7 to "07"; a value
                    ' of 100 or more would widen the field to three characters.
                    KEY_1 = Val(objcmd.Item("tb1_TCD")).ToString("00")
                    ' Refer fetches OLDHCD for this insurer and prefecture. The condition is built
                    ' from the raw HCD and TCD values, unquoted.
                    KEY_99 = Refer("保険者マスタ", "OLDHCD", "HCD=" & objcmd.Item("tb1_HCD") & " and TCD=" & objcmd.Item("tb1_TCD"))
                    ' An OLDHCD of "0" means no old code and is treated the same as an empty
                    ' result.
                    If KEY_99 = "0" Then KEY_99 = ""
                    ' The old insurer code wins when present: HCD 12 with OLDHCD 345 gives 345,
                    ' while HCD 12 with OLDHCD 0 gives 12. The "000" format then pads 12 to "012",
                    ' and a code of 1000 or more would overflow the three characters and shift
                    ' every later column.
                    KEY_98 = If(KEY_99 = "", objcmd.Item("tb1_HCD"), KEY_99)
                    KEY_2 = Val(KEY_98).ToString("000")
                    ' The creation date comes from the clock once per row, so all six records of a
                    ' row share it. A run that crosses midnight can stamp different dates on
                    ' different rows.
                    KEY_3 = Date.Today.ToString("yyMMdd")
                    ' DIV here is read from 保険者マスタ through Refer2, not from the DIV column of
                    ' JISY1011 that the query filters on. Val and the "0" format give one digit,
                    ' for example 2 becomes "2", and a DIV of 10 or more widens the field.
                    KEY_4 = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objcmd.Item("tb1_HCD") & " and TCD=" & objcmd.Item("tb1_TCD"))).ToString("0")


                    '会計年度ＨＤ
                    strOUT = ""
                    ' Record 01 rebuilds the same key as KEY_0 to KEY_4 instead of using them,
                    ' except the date, which is KEY_3. The two must stay identical, or record 01
                    ' will disagree with records 02 to 06.
                    strOUT &= Date.Parse(objcmd.Item("tb1_NENDO")).ToString("yy")   '年度
                    strOUT &= Val(objcmd.Item("tb1_TCD")).ToString("00")  '都道府県番号
                    ' Uses KEY_98, so record 01 also carries the old insurer code whenever one
                    ' exists.
                    strOUT &= Val(KEY_98).ToString("000")             '保険者番号
                    strOUT &= "01"                                    'レコードシーケンス番号
                    strOUT &= KEY_3           '作成月日
                    strOUT &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & objcmd.Item("tb1_HCD") & " and TCD=" & objcmd.Item("tb1_TCD"))).ToString("0") '集計区分
                    ' 84 spaces pad the 16-character key to a 100-character header area, so
                    ' amounts start at character 101 of every record.
                    strOUT &= New String(" "c, 84)                           '空白

                    ' Each amount takes 13 characters: a sign character ("0" for zero or positive,
                    ' "-" for negative) followed by the absolute value in 12 zero-padded digits.
                    ' For example, 1500 gives "0000000001500" and -1500 gives "-000000001500". The
                    ' format has no decimal places, so a fraction is rounded to a whole number. An
                    ' absolute value of 10^12 or more prints extra digits and pushes the rest of
                    ' the record to the right.
                    strOUT &= If(objcmd.Item("tb1_J0211") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0211"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0221") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0221"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0231") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0231"))).ToString("000000000000").ToString
                    ' The fourth column of each group of five (J024c, J034c, J054c) is multiplied
                    ' by 100,000,000 before formatting, which keeps eight decimal places as whole
                    ' digits. For example, 0.125 becomes 12500000 and is written "0000012500000",
                    ' while a source value of 10,000 or more already needs 13 digits.
                    strOUT &= If(objcmd.Item("tb1_J0241") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0241") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0251") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0251"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0311") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0311"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0321") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0321"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0331") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0331"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0341") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0341") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0351") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0351"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0511") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0511"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0521") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0521"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0531") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0531"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0541") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0541") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0551") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0551"))).ToString("000000000000").ToString
                    ' The fifteen amounts fill characters 101 to 295, and 729 spaces bring the
                    ' record to 1024 characters before CRLF, as long as every field kept its
                    ' nominal width.
                    strOUT &= New String(" "c, 729)
                    ' CRLF is written regardless of platform. All six records build up in strOUT
                    ' so that one Write call outputs the whole block.
                    strOUT &= ControlChars.CrLf

                    '一般保険
                    strOUT &= KEY_0      '会計年度
                    ' Records 02 to 06 reuse the precomputed keys. They differ only in the literal
                    ' record number and in the last digit of the columns they read: 02 reads the
                    ' columns ending in 2, 03 those ending in 3, and so on through 06.
                    strOUT &= KEY_1      '都道府県番号
                    strOUT &= KEY_2      '保険者番号
                    strOUT &= "02"       'レコードシーケンス番号
                    strOUT &= KEY_3      '作成月日
                    ' KEY_4 is the same one-digit DIV that record 01 computes inline through its
                    ' own Refer2 call.
                    strOUT &= KEY_4
                    strOUT &= New String(" "c, 84)                           '空白

                    ' The amount layout matches record 01: positions 1 to 5 within groups 2, 3 and
                    ' 5, with position 4 scaled by 100,000,000 and every field using the
                    ' sign-plus-12-digit format.
                    strOUT &= If(objcmd.Item("tb1_J0212") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0212"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0222") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0222"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0232") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0232"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0242") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0242") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0252") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0252"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0312") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0312"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0322") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0322"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0332") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0332"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0342") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0342") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0352") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0352"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0512") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0512"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0522") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0522"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0532") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0532"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0542") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0542") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0552") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0552"))).ToString("000000000000").ToString
                    ' The same 729-space tail keeps record 02 at 1024 characters, matching record
                    ' 01's width.
                    strOUT &= New String(" "c, 729)
                    strOUT &= ControlChars.CrLf

                    '退職被保険者
                    strOUT &= KEY_0      '会計年度
                    strOUT &= KEY_1      '都道府県番号
                    strOUT &= KEY_2      '保険者番号
                    ' Record 03 reads the columns ending in 3; its key and layout are identical to
                    ' record 02 apart from the record number.
                    strOUT &= "03"       'レコードシーケンス番号
                    strOUT &= KEY_3      '作成月日
                    strOUT &= KEY_4
                    strOUT &= New String(" "c, 84)                           '空白

                    strOUT &= If(objcmd.Item("tb1_J0213") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0213"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0223") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0223"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0233") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0233"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0243") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0243") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0253") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0253"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0313") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0313"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0323") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0323"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0333") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0333"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0343") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0343") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0353") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0353"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0513") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0513"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0523") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0523"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0533") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0533"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0543") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0543") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0553") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0553"))).ToString("000000000000").ToString
                    strOUT &= New String(" "c, 729)
                    strOUT &= ControlChars.CrLf

                    '公共事業（土地開発公社ほか）
                    strOUT &= KEY_0      '会計年度
                    strOUT &= KEY_1      '都道府県番号
                    strOUT &= KEY_2      '保険者番号
                    ' Every record repeats the full key, so any single line can be matched to its
                    ' year, prefecture and insurer without reading its neighbours.
                    strOUT &= "04"       'レコードシーケンス番号
                    strOUT &= KEY_3      '作成月日
                    strOUT &= KEY_4
                    strOUT &= New String(" "c, 84)                           '空白

                    strOUT &= If(objcmd.Item("tb1_J0214") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0214"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0224") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0224"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0234") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0234"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0244") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0244") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0254") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0254"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0314") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0314"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0324") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0324"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0334") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0334"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0344") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0344") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0354") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0354"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0514") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0514"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0524") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0524"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0534") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0534"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0544") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0544") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0554") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0554"))).ToString("000000000000").ToString
                    strOUT &= New String(" "c, 729)
                    strOUT &= ControlChars.CrLf

                    '介護保険特別会計
                    strOUT &= KEY_0      '会計年度
                    strOUT &= KEY_1      '都道府県番号
                    strOUT &= KEY_2      '保険者番号
                    ' Record 05 reads the columns ending in 5; the scaling of the fourth position
                    ' of each group applies here as well.
                    strOUT &= "05"       'レコードシーケンス番号
                    strOUT &= KEY_3      '作成月日
                    strOUT &= KEY_4
                    strOUT &= New String(" "c, 84)                           '空白

                    strOUT &= If(objcmd.Item("tb1_J0215") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0215"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0225") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0225"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0235") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0235"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0245") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0245") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0255") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0255"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0315") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0315"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0325") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0325"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0335") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0335"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0345") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0345") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0355") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0355"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0515") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0515"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0525") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0525"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0535") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0535"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0545") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0545") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0555") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0555"))).ToString("000000000000").ToString
                    strOUT &= New String(" "c, 729)
                    strOUT &= ControlChars.CrLf

                    '国保直診・へき地診療所特別会計
                    strOUT &= KEY_0      '会計年度
                    strOUT &= KEY_1      '都道府県番号
                    strOUT &= KEY_2      '保険者番号
                    ' Record 06 is the last of the block and reads the columns ending in 6.
                    strOUT &= "06"       'レコードシーケンス番号
                    strOUT &= KEY_3      '作成月日
                    strOUT &= KEY_4
                    strOUT &= New String(" "c, 84)                           '空白

                    strOUT &= If(objcmd.Item("tb1_J0216") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0216"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0226") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0226"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0236") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0236"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0246") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0246") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0256") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0256"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0316") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0316"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0326") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0326"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0336") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0336"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0346") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0346") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0356") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0356"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0516") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0516"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0526") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0526"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0536") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0536"))).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0546") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0546") * 100000000)).ToString("000000000000").ToString
                    strOUT &= If(objcmd.Item("tb1_J0556") >= 0, "0", "-") _
                    & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0556"))).ToString("000000000000").ToString
                    strOUT &= New String(" "c, 729)
                    ' After the sixth CRLF the block is complete. It is written, and OUTCNT goes
                    ' up once per source row, so OUTCNT counts rows, not the six times larger
                    ' number of records.
                    strOUT &= ControlChars.CrLf



                    '書き込み
                    objStreamWriter.Write(strOUT)
                    '進捗
                    OUTCNT += 1

                End While
            End If
            ' Close flushes the buffered text on the normal path; the Dispose in Finally covers
            ' the exception path.
            objStreamWriter.Close()

        Catch ex As Exception
            ' The caught exception stays available as InnerException, and the message gains the
            ' method name as a prefix.
            Throw New Exception("DJOY090121 " & ex.Message, ex)
        Finally
            ' Disposing after Close is allowed, and it releases the file handle before the
            ' File.Delete below.
            If objStreamWriter IsNot Nothing Then objStreamWriter.Dispose()
            ' Finally runs on success and failure alike. When no row was written, including a
            ' failure before the first row, the file is deleted so no empty export is left.
            ' Otherwise this call's row count is added to JISCNT, even when a later row failed and
            ' the file holds only the rows written before it.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' The reader is released last; the Nothing check covers a failure before ExecuteSql2
            ' returned.
            If Not (objcmd Is Nothing) Then
                objcmd.Dispose()
            End If

        End Try
        ' Reached only when no exception escaped, so True means the file was produced, or was
        ' removed because no rows matched.
        DJOY090121 = True
    End Function

End Class
