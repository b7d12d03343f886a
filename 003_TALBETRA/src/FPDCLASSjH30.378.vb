' Reads yearly rows for one prefecture, optionally narrowed to one insurer, from JISY07021 and
' turns each row into fixed-width text fields. The fields are stored column by column in JISYFDW,
' and OUTCNT holds the index of the last record filled. For every main row a second query fetches
' J1191 from JISY07022 for the same year, prefecture and insurer, defaulting to "0". Most numeric
' fields become 13 characters: a sign character, "0" or "-", then the absolute value in 12
' zero-padded digits. Option Strict Off lets reader values be compared with 0, assigned to a Date
' and concatenated without explicit conversion, and the code relies on that.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year strings bound a BETWEEN on NENDO, and the prefecture number is required. An
    ''' empty insurer number selects every qualifying insurer of the prefecture, while a non-empty
    ''' one selects a single insurer.
    ''' </summary>
    Function DJOY060211(g開始年度 As String, g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim re0 As OdbcDataReader = Nothing
        Dim re1 As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim SqlStr1 As String = ""

        ' OUTCNT starts at -1 so the first row's increment makes it 0. If the query yields no rows
        ' it stays -1, which marks an empty result.
        OUTCNT = -1
        ' Discards any earlier output, so each call replaces the shared results. The field index
        ' is the first dimension (0 to 200) and the record index the second, because ReDim
        ' Preserve can resize only the last dimension. Record slot 0 exists even when nothing is
        ' found.
        ReDim JISYFDW(200, 0)

        ' The loop reads columns by their tb1_ aliases. In the J1001xx, J1041xx, J1044xx and
        ' J1045xx columns, the last two digits (01 to 09) pick the group that the loop writes to
        ' matching field positions.
        SqlStr = "Select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ", tb1.TCD As tb1_TCD"
        SqlStr &= ", tb1.HCD As tb1_HCD"
        SqlStr &= ", tb1.J1021 As tb1_J1021"
        SqlStr &= ", tb1.J1031 As tb1_J1031"
        SqlStr &= ", tb1.J100101 As tb1_J100101"
        SqlStr &= ", tb1.J104101 As tb1_J104101"
        SqlStr &= ", tb1.J104401 As tb1_J104401"
        SqlStr &= ", tb1.J104501 As tb1_J104501"
        SqlStr &= ", tb1.J100102 As tb1_J100102"
        SqlStr &= ", tb1.J104102 As tb1_J104102"
        SqlStr &= ", tb1.J104402 As tb1_J104402"
        SqlStr &= ", tb1.J104502 As tb1_J104502"
        SqlStr &= ", tb1.J100103 As tb1_J100103"
        SqlStr &= ", tb1.J104103 As tb1_J104103"
        SqlStr &= ", tb1.J104403 As tb1_J104403"
        SqlStr &= ", tb1.J104503 As tb1_J104503"
        SqlStr &= ", tb1.J100104 As tb1_J100104"
        SqlStr &= ", tb1.J104104 As tb1_J104104"
        SqlStr &= ", tb1.J104404 As tb1_J104404"
        SqlStr &= ", tb1.J104504 As tb1_J104504"
        SqlStr &= ", tb1.J100105 As tb1_J100105"
        SqlStr &= ", tb1.J104105 As tb1_J104105"
        SqlStr &= ", tb1.J104405 As tb1_J104405"
        SqlStr &= ", tb1.J104505 As tb1_J104505"
        SqlStr &= ", tb1.J100106 As tb1_J100106"
        SqlStr &= ", tb1.J104106 As tb1_J104106"
        SqlStr &= ", tb1.J104406 As tb1_J104406"
        SqlStr &= ", tb1.J104506 As tb1_J104506"
        SqlStr &= ", tb1.J100107 As tb1_J100107"
        SqlStr &= ", tb1.J104107 As tb1_J104107"
        SqlStr &= ", tb1.J104407 As tb1_J104407"
        SqlStr &= ", tb1.J104507 As tb1_J104507"
        SqlStr &= ", tb1.J100108 As tb1_J100108"
        SqlStr &= ", tb1.J104108 As tb1_J104108"
        SqlStr &= ", tb1.J104408 As tb1_J104408"
        SqlStr &= ", tb1.J104508 As tb1_J104508"
        SqlStr &= ", tb1.J100109 As tb1_J100109"
        SqlStr &= ", tb1.J104109 As tb1_J104109"
        SqlStr &= ", tb1.J104409 As tb1_J104409"
        SqlStr &= ", tb1.J104509 As tb1_J104509"
        SqlStr &= ", tb1.NENDO  As tb1_NENDO "
        SqlStr &= ", tb1.TCD  As tb1_TCD "
        SqlStr &= ", tb1.HCD  As tb1_HCD "
        SqlStr &= ", tb1.J1201 As tb1_J1201"
        SqlStr &= ", tb1.J1205 As tb1_J1205"
        SqlStr &= ", tb1.J1211 As tb1_J1211"
        SqlStr &= ", tb1.J1215 As tb1_J1215"
        SqlStr &= " from JISY07021 As tb1 "

        '保険者番号が未入力なら都道府県単位のデータは除く
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are compared as quoted text with single quotes doubled, so an apostrophe
            ' cannot end the literal early. Numeric keys go through ToSqlIntegerLiteral. A row
            ' qualifies only with a matching 保険者マスタ entry, a 報告マスタ J_FPD of 1, an HCD outside 901
            ' to 914 and DIV 0.
            SqlStr &= " where " &
                  " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                  "  and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                  " and   HCD=tb1.HCD)=1" &
                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                  "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' " &
                  "and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                  "  and   tb1.DIV=00"

        Else
            ' Applies the same filters as the other branch, with HCD pinned to the given insurer,
            ' so only that insurer's rows across the year range come back. The 901 to 914
            ' exclusion still applies, so asking for one of those numbers yields no rows.
            SqlStr &= " where " &
                          " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                  "  and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=" & ToSqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                  "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
                  "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                  " and   HCD=tb1.HCD)=1" &
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                 "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' " &
                 "and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                  "  and   tb1.DIV=00 "
        End If

        ' False holds only until the end of the function. Any exception leaves through the rethrow
        ' in Catch, so a call that returns normally always returns True.
        DJOY060211 = False

        Try

            ' Opens the main reader, which stays open for the whole loop while a detail reader is
            ' opened for each row.
            re0 = dbj.ExecuteSql2(SqlStr)
            If re0.HasRows = True Then
                Do While re0.Read = True
                    ' NENDO is converted implicitly to Date so it can be re-formatted as
                    ' yyyy/MM/dd. The detail query then matches JISY07022.NENDO by that text.
                    Dim w_Date0 As Date = re0("tb1_NENDO")    '2017/01/01
                    SqlStr1 = ""
                    SqlStr1 &= "SELECT t1.J1191 As t1_J1191"
                    SqlStr1 &= " FROM JISY07022 As t1"
                    ' Takes TCD and HCD from the current main row, so the detail lookup uses the
                    ' same keys and the same DIV 0 filter as the main row.
                    SqlStr1 &= " WHERE  t1.NENDO='" & w_Date0.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & re0("tb1_TCD") & " AND t1.HCD=" & re0("tb1_HCD")
                    SqlStr1 &= " AND t1.DIV=00"
                    ' Disposes the previous iteration's detail reader before opening the next. At
                    ' most one detail reader is open beside re0, and Finally releases the last
                    ' one.
                    If re1 IsNot Nothing Then re1.Dispose()
                    re1 = dbj.ExecuteSql2(SqlStr1)
                    Dim w_Mani(1) As String
                    w_Mani(0) = "0"
                    ' Only the first detail row is read. If there is no row, or J1191 is DBNull,
                    ' the value stays "0", which field 106 then writes as "0000000000000".
                    If re1.HasRows = True Then
                        If re1.Read = True Then
                            If IsDBNull(re1("t1_J1191")) = False Then
                                w_Mani(0) = re1("t1_J1191")
                            End If
                        End If
                    End If
                    Dim w_Mani0 As String = w_Mani(0)
                    ' Advances the record index before the resize, so the new column exists before
                    ' any field of this row is written.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier records while the array grows by one column for
                    ' each row read.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 keeps only the last two digits of the NENDO year.
                    JISYFDW(0, OUTCNT) = Date.Parse(re0("tb1_NENDO")).ToString("yy") '年度 7002500
                    ' Formatting Val of TCD with "00" turns 1 into "01" and keeps 13 as "13".
                    JISYFDW(1, OUTCNT) = Val(re0("tb1_TCD")).ToString("00")      '都道府県番号 7010600
                    ' The "000" format pads the insurer number to three digits, so 5 becomes "005"
                    ' and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(re0("tb1_HCD")).ToString("000")     '保険者番号   7110700
                    JISYFDW(3, OUTCNT) = "01"                                    '児童クラブ行数カウンタ
                    ' Field 4 is the run date as yyMMdd, not a value taken from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '送信年月日7082800
                    ' Looks up DIV in 保険者マスタ for this row's HCD and TCD. Val maps an empty or
                    ' non-numeric result to 0, and the "0" format writes one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & re0("tb1_HCD") & " and TCD=" & re0("tb1_TCD"))).ToString("0")                        '集計区分
                    ' Field 6 is a fixed run of 84 spaces. Below, text fields 47 to 55 are padded
                    ' with spaces until LenB reaches 10, so a value with LenB of 3 gets 7 spaces,
                    ' and longer values pass through uncut. This function never sets fields 7 to
                    ' 46, 56 to 76 or 111 to 200.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                 'ブランク（84桁）

                    '助産施設以外の入所人員等（再掲）（人）
                    JISYFDW(77, OUTCNT) = If(re0("tb1_J1021") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J1021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J1021"))).ToString("000000000000"))
                    '助産施設以外の実人員（再掲）（人）
                    JISYFDW(78, OUTCNT) = If(re0("tb1_J1031") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J1031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J1031"))).ToString("000000000000"))
                    '０歳
                    JISYFDW(47, OUTCNT) = If(LenB(re0("tb1_J100101")) < 10, re0("tb1_J100101") & New String(" ", 10 - LenB(re0("tb1_J100101"))), re0("tb1_J100101")) '児童クラブ数年度平均在籍数//7021090
                    ' Uses the sign-and-magnitude layout: 25 gives "0000000000025" and -7 gives
                    ' "-000000000007". Any fraction is rounded away by the 12-digit integer
                    ' format.
                    JISYFDW(79, OUTCNT) = If(re0("tb1_J104101") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104101"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    ' The monthly average is scaled by 100000 first, keeping five decimal places
                    ' as integer digits, so 12.5 becomes "0000001250000". Because Math.Abs is
                    ' applied and the prefix is always "0", a negative source value is written
                    ' without a minus sign.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104401") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(81, OUTCNT) = If(re0("tb1_J104501") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104501"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '１歳
                    JISYFDW(48, OUTCNT) = If(LenB(re0("tb1_J100102")) < 10, re0("tb1_J100102") & New String(" ", 10 - LenB(re0("tb1_J100102"))), re0("tb1_J100102")) '児童クラブ数年度平均在籍数//7021090
                    ' Ages 1 to 7 repeat the age 0 layout. For group n, counted from 0, the text
                    ' goes to field 47+n and the three numbers go to fields 79+3n through 81+3n.
                    JISYFDW(82, OUTCNT) = If(re0("tb1_J104102") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104102"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104402") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(84, OUTCNT) = If(re0("tb1_J104502") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104502"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '２歳
                    JISYFDW(49, OUTCNT) = If(LenB(re0("tb1_J100103")) < 10, re0("tb1_J100103") & New String(" ", 10 - LenB(re0("tb1_J100103"))), re0("tb1_J100103")) '児童クラブ数年度平均在籍数//7021090
                    JISYFDW(85, OUTCNT) = If(re0("tb1_J104103") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104103"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104403") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(87, OUTCNT) = If(re0("tb1_J104503") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104503"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '３歳
                    JISYFDW(50, OUTCNT) = If(LenB(re0("tb1_J100104")) < 10, re0("tb1_J100104") & New String(" ", 10 - LenB(re0("tb1_J100104"))), re0("tb1_J100104")) '児童クラブ数年度平均在籍数//7021090
                    JISYFDW(88, OUTCNT) = If(re0("tb1_J104104") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104104"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104404") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(90, OUTCNT) = If(re0("tb1_J104504") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104504"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '４歳
                    JISYFDW(51, OUTCNT) = If(LenB(re0("tb1_J100105")) < 10, re0("tb1_J100105") & New String(" ", 10 - LenB(re0("tb1_J100105"))), re0("tb1_J100105")) '児童クラブ数年度平均在籍数//7021090
                    JISYFDW(91, OUTCNT) = If(re0("tb1_J104105") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104105"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104405") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(93, OUTCNT) = If(re0("tb1_J104505") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104505"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '５歳
                    JISYFDW(52, OUTCNT) = If(LenB(re0("tb1_J100106")) < 10, re0("tb1_J100106") & New String(" ", 10 - LenB(re0("tb1_J100106"))), re0("tb1_J100106")) '児童クラブ数年度平均在籍数//7021090
                    JISYFDW(94, OUTCNT) = If(re0("tb1_J104106") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104106"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104406") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(96, OUTCNT) = If(re0("tb1_J104506") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104506"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '６歳
                    JISYFDW(53, OUTCNT) = If(LenB(re0("tb1_J100107")) < 10, re0("tb1_J100107") & New String(" ", 10 - LenB(re0("tb1_J100107"))), re0("tb1_J100107")) '児童クラブ数年度平均在籍数//7021090
                    JISYFDW(97, OUTCNT) = If(re0("tb1_J104107") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104107"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104407") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(99, OUTCNT) = If(re0("tb1_J104507") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104507"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '７歳
                    JISYFDW(54, OUTCNT) = If(LenB(re0("tb1_J100108")) < 10, re0("tb1_J100108") & New String(" ", 10 - LenB(re0("tb1_J100108"))), re0("tb1_J100108")) '児童クラブ数年度平均在籍数//7021090
                    JISYFDW(100, OUTCNT) = If(re0("tb1_J104108") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104108"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104408") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(102, OUTCNT) = If(re0("tb1_J104508") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104508"))).ToString("000000000000"))     '内数２ 年度末在籍者数

                    '特別保育対象児童（再掲）（人）
                    JISYFDW(55, OUTCNT) = If(LenB(re0("tb1_J100109")) < 10, re0("tb1_J100109") & New String(" ", 10 - LenB(re0("tb1_J100109"))), re0("tb1_J100109")) '児童クラブ数年度平均在籍数
                    ' Group 09 follows the same layout as group n=8: text in field 55 and numbers
                    ' in fields 103 to 105. The numeric block therefore runs contiguously from
                    ' field 79 to field 105.
                    JISYFDW(103, OUTCNT) = If(re0("tb1_J104109") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104109"))).ToString("000000000000"))     '児童数年間延べ在籍者数
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(re0("tb1_J104409") * 100000)).ToString("000000000000").ToString    '内数１ 月平均児童数
                    JISYFDW(105, OUTCNT) = If(re0("tb1_J104509") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J104509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J104509"))).ToString("000000000000"))     '内数２ 年度末在籍者数
                    ' w_Mani0 is a string, and Option Strict Off converts it to a number for the
                    ' comparison with 0. Both the default "0" and a fetched J1191 go through the
                    ' same sign layout.
                    JISYFDW(106, OUTCNT) = If(w_Mani0 >= 0, "0" & Math.Abs(Decimal.Parse(w_Mani0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_Mani0)).ToString("000000000000"))                      '満３歳以上の特別支援学校幼稚部児童数（人）
                    ' Fields 107 to 110 take J1201, J1205, J1211 and J1215 in the sign layout, and
                    ' field 110 is the last one this function writes.
                    JISYFDW(107, OUTCNT) = If(re0("tb1_J1201") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J1201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J1201"))).ToString("000000000000"))      '　　５　年間開所日数（預かり保育事業及び養護児童対策事業）　（日）
                    JISYFDW(108, OUTCNT) = If(re0("tb1_J1205") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J1205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J1205"))).ToString("000000000000"))      '　　６　夏休み等の長期休み期間中の開所日数　（日）
                    JISYFDW(109, OUTCNT) = If(re0("tb1_J1211") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J1211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J1211"))).ToString("000000000000"))      '７　年度内に開所が行われていない日数　（日）
                    JISYFDW(110, OUTCNT) = If(re0("tb1_J1215") >= 0, "0" & Math.Abs(Decimal.Parse(re0("tb1_J1215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(re0("tb1_J1215"))).ToString("000000000000"))      '　　８　月平均登所に係る時間（午後６時を超える時間）　（時間）
                Loop
            End If

        Catch ex As Exception
            ' Wraps any failure, whether from a query, a conversion or a format, by prefixing the
            ' function name to the message and keeping the original as the inner exception.
            ' Records written before the failure remain in JISYFDW, and OUTCNT still counts them.
            Throw New Exception("DJOY060211 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, releasing the last detail reader first and then
            ' the main one.
            If re1 IsNot Nothing Then re1.Dispose()
            If re0 IsNot Nothing Then
                re0.Dispose()
            End If
        End Try
        ' Reached only after every main row has been turned into a record, or after an empty
        ' result that leaves OUTCNT at -1.
        DJOY060211 = True

    End Function

End Class
