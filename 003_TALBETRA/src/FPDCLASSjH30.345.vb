' Formats yearly per-insurer figures into fixed-width text fields. The one method queries
' JISY07001B for a year range and a prefecture, optionally narrowed to one insurer. Each result
' row becomes one column of the shared JISYFDW string array. For every main row, a second query
' reads J1191 from JISY07002B for the same year, prefecture and insurer, and a call to Refer2 on
' 保険者マスタ supplies the insurer's DIV value. OUTCNT, shared with the rest of the class, ends as the
' index of the last column written, so callers read columns 0 to OUTCNT after a True return.
Imports System.Data.Odbc
Imports System.Data.SqlClient


Partial Public Class FPDCLASSjH30

#Region "[ 柔整費明細書 ]"

#Region "[ 返戻内訳データ ]"
    ''' <summary>
    ''' Takes the year range as strings compared in SQL, the prefecture number, and an optional
    ''' insurer number; an empty insurer number selects every qualifying insurer in the prefecture.
    ''' Returns True once all matching rows are formatted, including when none match. Failures in
    ''' the query and formatting loop surface as an exception rather than a False result.
    ''' </summary>
    Public Function DJOY060061(ByVal g開始年度 As String, ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' SQL holds the main query, built once; SQL_1 is rebuilt for every main row to fetch that
        ' row's J1191.
        Dim SQL As String = ""
        Dim SQL_1 As String = ""
        ' -1 means no column has been written yet. Each accepted row raises it by one, so it is
        ' also the index of the newest column, and it stays -1 when nothing matches.
        OUTCNT = -1
        ' Clears any earlier result to 201 field slots (0 to 200) by one column. That single
        ' column exists even when no rows match, so OUTCNT, not the array's upper bound, tells how
        ' many records are valid.
        ReDim JISYFDW(200, 0)

        ' Every column gets a tb1_ alias, and every value below is read back from the reader by
        ' that alias name.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J1021 As tb1_J1021"  '請求費用の額：合計　件数
        SQL += ", tb1.J1031 As tb1_J1031"  '請求費用の額：合計　金額
        ' Fifteen groups of four columns follow, with suffixes 01 to 15. J1001nn is a text item,
        ' and J1041nn, J1044nn and J1045nn are its three numbers; each group feeds one name field
        ' and three numeric fields of the record.
        SQL += ", tb1.J100101 As tb1_J100101"
        SQL += ", tb1.J104101 As tb1_J104101"
        SQL += ", tb1.J104401 As tb1_J104401"
        SQL += ", tb1.J104501 As tb1_J104501"
        SQL += ", tb1.J100102 As tb1_J100102"
        SQL += ", tb1.J104102 As tb1_J104102"
        SQL += ", tb1.J104402 As tb1_J104402"
        SQL += ", tb1.J104502 As tb1_J104502"
        SQL += ", tb1.J100103 As tb1_J100103"
        SQL += ", tb1.J104103 As tb1_J104103"
        SQL += ", tb1.J104403 As tb1_J104403"
        SQL += ", tb1.J104503 As tb1_J104503"
        SQL += ", tb1.J100104 As tb1_J100104"
        SQL += ", tb1.J104104 As tb1_J104104"
        SQL += ", tb1.J104404 As tb1_J104404"
        SQL += ", tb1.J104504 As tb1_J104504"
        SQL += ", tb1.J100105 As tb1_J100105"
        SQL += ", tb1.J104105 As tb1_J104105"
        SQL += ", tb1.J104405 As tb1_J104405"
        SQL += ", tb1.J104505 As tb1_J104505"
        SQL += ", tb1.J100106 As tb1_J100106"
        SQL += ", tb1.J104106 As tb1_J104106"
        SQL += ", tb1.J104406 As tb1_J104406"
        SQL += ", tb1.J104506 As tb1_J104506"
        SQL += ", tb1.J100107 As tb1_J100107"
        SQL += ", tb1.J104107 As tb1_J104107"
        SQL += ", tb1.J104407 As tb1_J104407"
        SQL += ", tb1.J104507 As tb1_J104507"
        SQL += ", tb1.J100108 As tb1_J100108"
        SQL += ", tb1.J104108 As tb1_J104108"
        SQL += ", tb1.J104408 As tb1_J104408"
        SQL += ", tb1.J104508 As tb1_J104508"
        SQL += ", tb1.J100109 As tb1_J100109"
        SQL += ", tb1.J104109 As tb1_J104109"
        SQL += ", tb1.J104409 As tb1_J104409"
        SQL += ", tb1.J104509 As tb1_J104509"
        SQL += ", tb1.J100110 As tb1_J100110"
        SQL += ", tb1.J104110 As tb1_J104110"
        SQL += ", tb1.J104410 As tb1_J104410"
        SQL += ", tb1.J104510 As tb1_J104510"
        SQL += ", tb1.J100111 As tb1_J100111"
        SQL += ", tb1.J104111 As tb1_J104111"
        SQL += ", tb1.J104411 As tb1_J104411"
        SQL += ", tb1.J104511 As tb1_J104511"
        SQL += ", tb1.J100112 As tb1_J100112"
        SQL += ", tb1.J104112 As tb1_J104112"
        SQL += ", tb1.J104412 As tb1_J104412"
        SQL += ", tb1.J104512 As tb1_J104512"
        SQL += ", tb1.J100113 As tb1_J100113"
        SQL += ", tb1.J104113 As tb1_J104113"
        SQL += ", tb1.J104413 As tb1_J104413"
        SQL += ", tb1.J104513 As tb1_J104513"
        SQL += ", tb1.J100114 As tb1_J100114"
        SQL += ", tb1.J104114 As tb1_J104114"
        SQL += ", tb1.J104414 As tb1_J104414"
        SQL += ", tb1.J104514 As tb1_J104514"
        SQL += ", tb1.J100115 As tb1_J100115"
        SQL += ", tb1.J104115 As tb1_J104115"
        SQL += ", tb1.J104415 As tb1_J104415"
        SQL += ", tb1.J104515 As tb1_J104515"
        SQL += ", tb1.NENDO  As tb1_NENDO " '-- 年度
        SQL += ", tb1.TCD  As tb1_TCD " '-- 都道府県番号
        SQL += ", tb1.J1201 As tb1_J1201"  '療養費等：国庫負担額　件数
        SQL += ", tb1.J1205 As tb1_J1205"  '療養費等：公費負担額　件数
        SQL += ", tb1.J1211 As tb1_J1211"  '療養費等：国庫負担額　金額
        SQL += ", tb1.J1215 As tb1_J1215"  '療養費等：公費負担額　金額
        ' Each JISY07001B row that passes the filters below becomes one record, and its NENDO, TCD
        ' and HCD later key the lookup in JISY07002B.
        SQL += " from JISY07001B As tb1 "
        '保険者コードが入っていない時
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Without an insurer number, the filter keeps rows in the year range for the
            ' prefecture whose insurer exists in 保険者マスタ under the same prefecture and whose 報告マスタ
            ' J_FPD equals 1, and it drops HCD values 901 through 914. Quotes in the year strings
            ' are doubled so they stay inside the literal. The prefecture number goes through Val,
            ' so "01" is written as 1 and a non-numeric value as 0.
            SQL += " where  " &
                    "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                    " and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                    " and " &
                    "  HCD=tb1.HCD)=1" &
                    " and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else '保険者コードが入っている時
            ' Same filter plus tb1.HCD equal to the numeric value of the insurer number, so "012"
            ' is compared as 12 and a non-numeric insurer number becomes 0.
            SQL += " where  " &
                    "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
                    " and " &
                    "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                    " and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                    " and " &
                    "  HCD=tb1.HCD)=1" &
                    " and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Set before the query runs and replaced by True only after the Try block finishes without
        ' an exception.
        DJOY060061 = False
        ' Both readers are declared outside the Try so the Finally block can dispose whichever
        ' ones were opened, even when formatting throws partway through a row.
        Dim OdbcDr As OdbcDataReader = Nothing
        Dim OdbcDr1 As OdbcDataReader = Nothing
        Try
            ' The main reader stays open for the whole loop while each row opens its own lookup
            ' reader.
            OdbcDr = dbj.ExecuteSql2(SQL)
            ' With no rows the loop is skipped, OUTCNT stays -1, and the method still returns
            ' True.
            If OdbcDr.HasRows Then
                While OdbcDr.Read
                    ' NENDO is held as a Date and reformatted below as yyyy/MM/dd for the lookup;
                    ' the '/' in that custom pattern is replaced by the current culture's date
                    ' separator.
                    Dim S_NENDO As Date = OdbcDr("tb1_NENDO")
                    SQL_1 = ""
                    ' Only J1191 is fetched from JISY07002B, and it ends up in field 124.
                    SQL_1 += "SELECT t1.J1191 As t1_J1191"
                    SQL_1 += " FROM JISY07002B As t1"
                    ' TCD and HCD are appended unquoted as the raw reader values, so the lookup
                    ' uses the same key as the main row.
                    SQL_1 += " WHERE " &
                        " t1.NENDO='" & S_NENDO.ToString("yyyy/MM/dd") & "'" &
                        " AND t1.TCD=" & OdbcDr("tb1_TCD") &
                        " AND t1.HCD=" & OdbcDr("tb1_HCD")
                    ' Opened once per main row and disposed before the next iteration, so at most
                    ' one lookup reader is open at a time.
                    OdbcDr1 = dbj.ExecuteSql2(SQL_1)
                    ' S_part(0) keeps "0" when the linked query has no row or J1191 is null.
                    Dim S_part(1) As String
                    S_part(0) = "0"
                    ' Only the first lookup row is read; any further rows for the same key are
                    ' ignored.
                    If OdbcDr1.Read() Then
                        If Not IsDBNull(OdbcDr1("t1_J1191")) Then
                            ' Assigning the reader value to a String stores its text form, which
                            ' CDbl and Decimal.Parse read back when field 124 is built.
                            S_part(0) = OdbcDr1("t1_J1191")
                        End If
                    End If
                    OdbcDr1.Dispose()
                    Dim S_J1191 As String = S_part(0)

                    ' The counter moves before the resize so that the ReDim below sizes the array
                    ' to include the new column.
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last dimension, which is why records are
                    ' columns and fields are rows. The header fields come next. Field 0 is the
                    ' two-digit year of NENDO, 1 is the prefecture number padded to two digits (7
                    ' becomes 07), and 2 is the insurer number padded to three (12 becomes 012).
                    ' Field 3 is the constant "01", 4 is today's date as yyMMdd, 5 is the
                    ' insurer's DIV from 保険者マスタ, and 6 is 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '第６　返戻内訳データ
                    'ＩＤ
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcDr("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(OdbcDr("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(OdbcDr("tb1_HCD")).ToString("000")
                    '返戻年月
                    JISYFDW(3, OUTCNT) = "01"
                    '処理年月
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcDr("tb1_HCD") & " and TCD=" & OdbcDr("tb1_TCD"))).ToString("0")
                    '-- 空白
                    JISYFDW(6, OUTCNT) = Space(84)
                    '請求費用の額：合計　件数
                    JISYFDW(77, OUTCNT) = If(OdbcDr("tb1_J1021") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1021"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1021"))).ToString("000000000000"))
                    '請求費用の額：合計　金額
                    JISYFDW(78, OUTCNT) = If(OdbcDr("tb1_J1031") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1031"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1031"))).ToString("000000000000"))

                    '○Ｔ目
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcDr("tb1_J100101")) < 10,
                                          OdbcDr("tb1_J100101") & Space(10 - LenB(OdbcDr("tb1_J100101"))), OdbcDr("tb1_J100101"))
                    '請求件数
                    JISYFDW(79, OUTCNT) = If(OdbcDr("tb1_J104101") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104101"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104101"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104401") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(81, OUTCNT) = If(OdbcDr("tb1_J104501") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104501"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104501"))).ToString("000000000000"))

                    '○Ｕ目
                    JISYFDW(48, OUTCNT) = If(LenB(OdbcDr("tb1_J100102")) < 10,
                                          OdbcDr("tb1_J100102") & Space(10 - LenB(OdbcDr("tb1_J100102"))), OdbcDr("tb1_J100102"))
                    '請求件数
                    JISYFDW(82, OUTCNT) = If(OdbcDr("tb1_J104102") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104102"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104102"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104402") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(84, OUTCNT) = If(OdbcDr("tb1_J104502") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104502"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104502"))).ToString("000000000000"))

                    '○Ｖ目
                    JISYFDW(49, OUTCNT) = If(LenB(OdbcDr("tb1_J100103")) < 10,
                                          OdbcDr("tb1_J100103") & Space(10 - LenB(OdbcDr("tb1_J100103"))), OdbcDr("tb1_J100103"))
                    ' Signed numeric fields are 13 characters long. The first character is "0"
                    ' when the value is zero or positive and "-" otherwise, and it is followed by
                    ' the absolute value padded to 12 digits. For example, 1234 becomes
                    ' 0000000001234 and -56 becomes -000000000056.
                    JISYFDW(85, OUTCNT) = If(OdbcDr("tb1_J104103") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104103"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104103"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104403") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(87, OUTCNT) = If(OdbcDr("tb1_J104503") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104503"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104503"))).ToString("000000000000"))

                    '○Ｗ目
                    JISYFDW(50, OUTCNT) = If(LenB(OdbcDr("tb1_J100104")) < 10,
                                          OdbcDr("tb1_J100104") & Space(10 - LenB(OdbcDr("tb1_J100104"))), OdbcDr("tb1_J100104"))
                    ' Each 請求金額 field multiplies J1044nn by 100000 and writes the absolute result
                    ' behind a fixed "0". A value of 1.5 therefore becomes 0000000150000, and the
                    ' leading character is "0" for negative sources too.
                    JISYFDW(88, OUTCNT) = If(OdbcDr("tb1_J104104") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104104"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104104"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104404") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(90, OUTCNT) = If(OdbcDr("tb1_J104504") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104504"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104504"))).ToString("000000000000"))

                    '○Ｘ目
                    JISYFDW(51, OUTCNT) = If(LenB(OdbcDr("tb1_J100105")) < 10,
                                          OdbcDr("tb1_J100105") & Space(10 - LenB(OdbcDr("tb1_J100105"))), OdbcDr("tb1_J100105"))
                    ' Group n (01 to 15) writes its text to field 46+n and its three numbers to
                    ' fields 76+3n, 77+3n and 78+3n. For this fifth group that means field 51 and
                    ' fields 91 to 93, and group 15 ends at field 123.
                    JISYFDW(91, OUTCNT) = If(OdbcDr("tb1_J104105") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104105"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104105"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104405") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(93, OUTCNT) = If(OdbcDr("tb1_J104505") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104505"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104505"))).ToString("000000000000"))
                    '○Ｙ目
                    JISYFDW(52, OUTCNT) = If(LenB(OdbcDr("tb1_J100106")) < 10,
                                          OdbcDr("tb1_J100106") & Space(10 - LenB(OdbcDr("tb1_J100106"))), OdbcDr("tb1_J100106"))
                    ' Text fields are right-padded with spaces until LenB reaches 10, so a value
                    ' with a LenB of 3 gains seven spaces. A value whose LenB is already 10 or
                    ' more is stored unchanged, not cut.
                    JISYFDW(94, OUTCNT) = If(OdbcDr("tb1_J104106") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104106"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104106"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104406") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(96, OUTCNT) = If(OdbcDr("tb1_J104506") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104506"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104506"))).ToString("000000000000"))

                    '○Ｚ目
                    JISYFDW(53, OUTCNT) = If(LenB(OdbcDr("tb1_J100107")) < 10,
                                          OdbcDr("tb1_J100107") & Space(10 - LenB(OdbcDr("tb1_J100107"))), OdbcDr("tb1_J100107"))
                    ' The 12-digit pattern sets only a minimum width, so a magnitude above
                    ' 999999999999 yields more digits and a longer field.
                    JISYFDW(97, OUTCNT) = If(OdbcDr("tb1_J104107") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104107"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104107"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104407") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(99, OUTCNT) = If(OdbcDr("tb1_J104507") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104507"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104507"))).ToString("000000000000"))
                    '○ＡＡ目
                    JISYFDW(54, OUTCNT) = If(LenB(OdbcDr("tb1_J100108")) < 10,
                                          OdbcDr("tb1_J100108") & Space(10 - LenB(OdbcDr("tb1_J100108"))), OdbcDr("tb1_J100108"))
                    ' The sign test compares the raw reader value with 0 before Decimal.Parse
                    ' reads its text form, so both steps need the column to hold a numeric value.
                    JISYFDW(100, OUTCNT) = If(OdbcDr("tb1_J104108") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104108"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104108"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104408") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(102, OUTCNT) = If(OdbcDr("tb1_J104508") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104508"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104508"))).ToString("000000000000"))

                    '○ＡＢ目
                    JISYFDW(55, OUTCNT) = If(LenB(OdbcDr("tb1_J100109")) < 10,
                                          OdbcDr("tb1_J100109") & Space(10 - LenB(OdbcDr("tb1_J100109"))), OdbcDr("tb1_J100109"))

                    JISYFDW(103, OUTCNT) = If(OdbcDr("tb1_J104109") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104109"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104109"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104409") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(105, OUTCNT) = If(OdbcDr("tb1_J104509") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104509"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104509"))).ToString("000000000000"))

                    '○ＡＣ目
                    JISYFDW(56, OUTCNT) = If(LenB(OdbcDr("tb1_J100110")) < 10,
                                          OdbcDr("tb1_J100110") & Space(10 - LenB(OdbcDr("tb1_J100110"))), OdbcDr("tb1_J100110"))
                    ' Each source column's suffix matches the group number, so group 10 reads
                    ' J100110, J104110, J104410 and J104510.
                    JISYFDW(106, OUTCNT) = If(OdbcDr("tb1_J104110") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104110"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104110"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104410") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(108, OUTCNT) = If(OdbcDr("tb1_J104510") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104510"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104510"))).ToString("000000000000"))

                    '○ＡＤ目
                    JISYFDW(57, OUTCNT) = If(LenB(OdbcDr("tb1_J100111")) < 10,
                                          OdbcDr("tb1_J100111") & Space(10 - LenB(OdbcDr("tb1_J100111"))), OdbcDr("tb1_J100111"))
                    JISYFDW(109, OUTCNT) = If(OdbcDr("tb1_J104111") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104111"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104111"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104411") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(111, OUTCNT) = If(OdbcDr("tb1_J104511") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104511"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104511"))).ToString("000000000000"))

                    '○ＡＥ目
                    JISYFDW(58, OUTCNT) = If(LenB(OdbcDr("tb1_J100112")) < 10,
                                          OdbcDr("tb1_J100112") & Space(10 - LenB(OdbcDr("tb1_J100112"))), OdbcDr("tb1_J100112"))
                    JISYFDW(112, OUTCNT) = If(OdbcDr("tb1_J104112") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104112"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104112"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104412") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(114, OUTCNT) = If(OdbcDr("tb1_J104512") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104512"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104512"))).ToString("000000000000"))

                    '○ＡＦ目
                    JISYFDW(59, OUTCNT) = If(LenB(OdbcDr("tb1_J100113")) < 10,
                                          OdbcDr("tb1_J100113") & Space(10 - LenB(OdbcDr("tb1_J100113"))), OdbcDr("tb1_J100113"))
                    JISYFDW(115, OUTCNT) = If(OdbcDr("tb1_J104113") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104113"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104113"))).ToString("000000000000"))

                    '請求金額
                    JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104413") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(117, OUTCNT) = If(OdbcDr("tb1_J104513") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104513"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104513"))).ToString("000000000000"))

                    '○ＡG目
                    JISYFDW(60, OUTCNT) = If(LenB(OdbcDr("tb1_J100114")) < 10,
                                          OdbcDr("tb1_J100114") & Space(10 - LenB(OdbcDr("tb1_J100114"))), OdbcDr("tb1_J100114"))
                    JISYFDW(118, OUTCNT) = If(OdbcDr("tb1_J104114") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104114"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104114"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104414") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(120, OUTCNT) = If(OdbcDr("tb1_J104514") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104514"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104514"))).ToString("000000000000"))

                    '○ＡＨ目
                    JISYFDW(61, OUTCNT) = If(LenB(OdbcDr("tb1_J100115")) < 10,
                                          OdbcDr("tb1_J100115") & Space(10 - LenB(OdbcDr("tb1_J100115"))), OdbcDr("tb1_J100115"))
                    ' Group 15 is the last repeating group; the fields after it hold the values
                    ' from J1191, J1201, J1205, J1211 and J1215.
                    JISYFDW(121, OUTCNT) = If(OdbcDr("tb1_J104115") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104115"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104115"))).ToString("000000000000"))
                    '請求金額
                    JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104415") * 100000)).ToString("000000000000").ToString
                    '戻件数
                    JISYFDW(123, OUTCNT) = If(OdbcDr("tb1_J104515") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104515"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J104515"))).ToString("000000000000"))
                    '療養費等の額：国庫負担額

                    JISYFDW(124, OUTCNT) = If(CDbl(S_J1191) >= 0,
                        "0" & Math.Abs(Decimal.Parse(S_J1191)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(S_J1191)).ToString("000000000000"))
                    ' Field 124, just above, comes from the JISY07002B lookup and is thirteen
                    ' zeros when that lookup found no row or a null. Fields 125 to 128 take J1201,
                    ' J1205, J1211 and J1215 in that order, using the same signed 13-character
                    ' format.
                    JISYFDW(125, OUTCNT) = If(OdbcDr("tb1_J1201") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1201"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1201"))).ToString("000000000000"))
                    '療養費等の額：公費負担額
                    JISYFDW(126, OUTCNT) = If(OdbcDr("tb1_J1205") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1205"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1205"))).ToString("000000000000"))
                    '療養費等の額：国庫負担額　金額
                    JISYFDW(127, OUTCNT) = If(OdbcDr("tb1_J1211") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1211"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1211"))).ToString("000000000000"))
                    '療養費等の額：公費負担額　金額
                    JISYFDW(128, OUTCNT) = If(OdbcDr("tb1_J1215") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1215"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcDr("tb1_J1215"))).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller can see that the query or a field conversion in this
            ' method failed.
            Throw New Exception("DJOY060061 " & ex.Message, ex)
        Finally
            ' The lookup reader may still be open when an exception interrupts a row between its
            ' query and its in-loop Dispose.
            If OdbcDr1 IsNot Nothing Then
                OdbcDr1.Dispose()
            End If
            ' The main reader is disposed last, after any lookup reader that was open alongside
            ' it.
            If OdbcDr IsNot Nothing Then
                OdbcDr.Dispose()
            End If
        End Try
        ' Reached only without an exception. Fields 7 to 46, 62 to 76 and 129 to 200 are never
        ' assigned here, so each column leaves them as Nothing for the caller to handle.
        DJOY060061 = True
    End Function

#End Region

#End Region

End Class
