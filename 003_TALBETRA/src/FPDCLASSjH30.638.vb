' Builds a fixed-width annual text file in Shift_JIS from table JISY0933. One query selects the
' rows for a range of NENDO values in one prefecture, optionally narrowed to one insurer, and each
' selected row becomes three CRLF-terminated records coded 01, 02 and 03. Each record opens with
' the same 100-character header (two-digit year, prefecture, insurer number, record code, today's
' date as yyMMdd, a DIV digit, 84 blanks). It then carries 13-character signed numeric fields
' taken from the J columns and is padded with blanks to 1024 characters. The method relies on
' class members it does not declare: dbj runs the query, Refer and Refer2 read single values from
' master tables, OUTCNT counts rows written in this call, and JISCNT accumulates that count across
' calls. When nothing is written the output file is deleted.
Option Explicit On
Imports System.IO
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 年報 FPD作成（月報FPDJ00070を参考にしてます）
    ''' </summary>
    ''' <remarks>
    ''' 基礎データのデータが来ても不要なデータになってるので使えません（使わない）
    ''' </remarks>
    Function DJOY07034(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the selected rows. It stays Nothing if the query call throws, which is why
        ' the Finally block checks it before disposing.
        Dim cmd As OdbcDataReader = Nothing
        ' The statement is built by concatenation, and every selected column gets a tb1_ alias.
        ' The loop reads values only through those aliases, so renaming a column here means
        ' renaming its reader lookup as well.
        Dim SqlCmd As String = ""
        ' Buffer for one source row. The three records of that row, each with its trailing CRLF,
        ' are appended here and written in a single call.
        Dim x As String = ""

        'SQL文の編集 

        SqlCmd = "select "
        ' The year, prefecture code TCD and insurer code HCD feed the record headers and the rate
        ' lookup, not the numeric fields.
        SqlCmd &= " tb1.NENDO as tb1_NENDO"
        SqlCmd &= ",tb1.TCD as tb1_TCD"
        SqlCmd &= ",tb1.HCD as tb1_HCD"
        SqlCmd &= ",tb1.NENDO  as tb1_NENDO "
        ' J0011 through J0062 feed record 01. The order in which they appear in the file is fixed
        ' by the append statements in the loop, not by the order of this list.
        SqlCmd &= ",tb1.J0011 as tb1_J0011"
        SqlCmd &= ",tb1.J0012 as tb1_J0012"
        SqlCmd &= ",tb1.J0013 as tb1_J0013"
        SqlCmd &= ",tb1.J0015 as tb1_J0015"
        SqlCmd &= ",tb1.J0016 as tb1_J0016"
        SqlCmd &= ",tb1.J0017 as tb1_J0017"
        SqlCmd &= ",tb1.J0018 as tb1_J0018"
        SqlCmd &= ",tb1.J0019 as tb1_J0019"
        SqlCmd &= ",tb1.J0021 as tb1_J0021"
        SqlCmd &= ",tb1.J0022 as tb1_J0022"
        SqlCmd &= ",tb1.J0023 as tb1_J0023"
        SqlCmd &= ",tb1.J0025 as tb1_J0025"
        SqlCmd &= ",tb1.J0026 as tb1_J0026"
        SqlCmd &= ",tb1.J0027 as tb1_J0027"
        SqlCmd &= ",tb1.J0028 as tb1_J0028"
        SqlCmd &= ",tb1.J0029 as tb1_J0029"
        SqlCmd &= ",tb1.J0031 as tb1_J0031"
        SqlCmd &= ",tb1.J0032 as tb1_J0032"
        SqlCmd &= ",tb1.J0033 as tb1_J0033"
        SqlCmd &= ",tb1.J0035 as tb1_J0035"
        SqlCmd &= ",tb1.J0036 as tb1_J0036"
        SqlCmd &= ",tb1.J0037 as tb1_J0037"
        SqlCmd &= ",tb1.J0038 as tb1_J0038"
        SqlCmd &= ",tb1.J0039 as tb1_J0039"
        SqlCmd &= ",tb1.J0041 as tb1_J0041"
        SqlCmd &= ",tb1.J0042 as tb1_J0042"
        SqlCmd &= ",tb1.J0043 as tb1_J0043"
        SqlCmd &= ",tb1.J0045 as tb1_J0045"
        SqlCmd &= ",tb1.J0046 as tb1_J0046"
        SqlCmd &= ",tb1.J0047 as tb1_J0047"
        SqlCmd &= ",tb1.J0048 as tb1_J0048"
        SqlCmd &= ",tb1.J0049 as tb1_J0049"
        SqlCmd &= ",tb1.J0051 as tb1_J0051"
        SqlCmd &= ",tb1.J0052 as tb1_J0052"
        SqlCmd &= ",tb1.J0053 as tb1_J0053"
        SqlCmd &= ",tb1.J0055 as tb1_J0055"
        SqlCmd &= ",tb1.J0056 as tb1_J0056"
        SqlCmd &= ",tb1.J0057 as tb1_J0057"
        SqlCmd &= ",tb1.J0058 as tb1_J0058"
        SqlCmd &= ",tb1.J0059 as tb1_J0059"
        SqlCmd &= ",tb1.J0061 as tb1_J0061"
        SqlCmd &= ",tb1.J0062 as tb1_J0062"
        ' J0071 through J0122 feed record 02.
        SqlCmd &= ",tb1.J0071 as tb1_J0071"
        SqlCmd &= ",tb1.J0072 as tb1_J0072"
        SqlCmd &= ",tb1.J0073 as tb1_J0073"
        SqlCmd &= ",tb1.J0075 as tb1_J0075"
        SqlCmd &= ",tb1.J0076 as tb1_J0076"
        SqlCmd &= ",tb1.J0078 as tb1_J0078"
        SqlCmd &= ",tb1.J0079 as tb1_J0079"
        SqlCmd &= ",tb1.J0081 as tb1_J0081"
        SqlCmd &= ",tb1.J0082 as tb1_J0082"
        SqlCmd &= ",tb1.J0083 as tb1_J0083"
        SqlCmd &= ",tb1.J0085 as tb1_J0085"
        SqlCmd &= ",tb1.J0086 as tb1_J0086"
        SqlCmd &= ",tb1.J0088 as tb1_J0088"
        SqlCmd &= ",tb1.J0089 as tb1_J0089"
        SqlCmd &= ",tb1.J0091 as tb1_J0091"
        SqlCmd &= ",tb1.J0092 as tb1_J0092"
        SqlCmd &= ",tb1.J0093 as tb1_J0093"
        SqlCmd &= ",tb1.J0095 as tb1_J0095"
        SqlCmd &= ",tb1.J0096 as tb1_J0096"
        SqlCmd &= ",tb1.J0098 as tb1_J0098"
        SqlCmd &= ",tb1.J0099 as tb1_J0099"
        SqlCmd &= ",tb1.J0101 as tb1_J0101"
        SqlCmd &= ",tb1.J0102 as tb1_J0102"
        SqlCmd &= ",tb1.J0103 as tb1_J0103"
        SqlCmd &= ",tb1.J0105 as tb1_J0105"
        SqlCmd &= ",tb1.J0106 as tb1_J0106"
        SqlCmd &= ",tb1.J0108 as tb1_J0108"
        SqlCmd &= ",tb1.J0109 as tb1_J0109"
        SqlCmd &= ",tb1.J0111 as tb1_J0111"
        SqlCmd &= ",tb1.J0112 as tb1_J0112"
        SqlCmd &= ",tb1.J0113 as tb1_J0113"
        SqlCmd &= ",tb1.J0115 as tb1_J0115"
        SqlCmd &= ",tb1.J0116 as tb1_J0116"
        SqlCmd &= ",tb1.J0118 as tb1_J0118"
        SqlCmd &= ",tb1.J0119 as tb1_J0119"
        SqlCmd &= ",tb1.J0121 as tb1_J0121"
        SqlCmd &= ",tb1.J0122 as tb1_J0122"
        ' J0131 through J0193 feed record 03. J0193 is later scaled by 100000000 before
        ' formatting, unlike the other J columns.
        SqlCmd &= ",tb1.J0131 as tb1_J0131"
        SqlCmd &= ",tb1.J0132 as tb1_J0132"
        SqlCmd &= ",tb1.J0133 as tb1_J0133"
        SqlCmd &= ",tb1.J0135 as tb1_J0135"
        SqlCmd &= ",tb1.J0136 as tb1_J0136"
        SqlCmd &= ",tb1.J0137 as tb1_J0137"
        SqlCmd &= ",tb1.J0138 as tb1_J0138"
        SqlCmd &= ",tb1.J0139 as tb1_J0139"
        SqlCmd &= ",tb1.J0141 as tb1_J0141"
        SqlCmd &= ",tb1.J0142 as tb1_J0142"
        SqlCmd &= ",tb1.J0143 as tb1_J0143"
        SqlCmd &= ",tb1.J0145 as tb1_J0145"
        SqlCmd &= ",tb1.J0146 as tb1_J0146"
        SqlCmd &= ",tb1.J0147 as tb1_J0147"
        SqlCmd &= ",tb1.J0148 as tb1_J0148"
        SqlCmd &= ",tb1.J0149 as tb1_J0149"
        SqlCmd &= ",tb1.J0151 as tb1_J0151"
        SqlCmd &= ",tb1.J0152 as tb1_J0152"
        SqlCmd &= ",tb1.J0161 as tb1_J0161"
        SqlCmd &= ",tb1.J0162 as tb1_J0162"
        SqlCmd &= ",tb1.J0163 as tb1_J0163"
        SqlCmd &= ",tb1.J0165 as tb1_J0165"
        SqlCmd &= ",tb1.J0166 as tb1_J0166"
        SqlCmd &= ",tb1.J0167 as tb1_J0167"
        SqlCmd &= ",tb1.J0168 as tb1_J0168"
        SqlCmd &= ",tb1.J0169 as tb1_J0169"
        SqlCmd &= ",tb1.J0171 as tb1_J0171"
        SqlCmd &= ",tb1.J0172 as tb1_J0172"
        SqlCmd &= ",tb1.J0173 as tb1_J0173"
        SqlCmd &= ",tb1.J0175 as tb1_J0175"
        SqlCmd &= ",tb1.J0176 as tb1_J0176"
        SqlCmd &= ",tb1.J0177 as tb1_J0177"
        SqlCmd &= ",tb1.J0178 as tb1_J0178"
        SqlCmd &= ",tb1.J0179 as tb1_J0179"
        SqlCmd &= ",tb1.J0181 as tb1_J0181"
        SqlCmd &= ",tb1.J0182 as tb1_J0182"
        SqlCmd &= ",tb1.J0191 as tb1_J0191"
        SqlCmd &= ",tb1.J0192 as tb1_J0192"
        SqlCmd &= ",tb1.J0193 as tb1_J0193"

        ' Only tb1 supplies output values; the master tables appear only as filters in the WHERE
        ' clause.
        SqlCmd &= " from JISY0933 as tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture. Any other
        ' value narrows the query to that single HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds become quoted literals with each single quote doubled, so a quote in
            ' the input stays inside the literal, and BETWEEN includes both bounds. The prefecture
            ' passes through Val, so only its leading numeric part reaches SQL: "13" gives 13 and
            ' an empty string gives 0. A row also needs a matching insurer master entry, a report
            ' master J_FPD flag equal to 1, and an HCD other than 901 to 914.
            SqlCmd &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filters as the all-insurer branch plus an equality on HCD. Val turns an insurer
            ' string such as "012" into 12, so the number is spliced in without leading zeros or
            ' quotes.
            SqlCmd &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Rows arrive grouped by prefecture, then by insurer. NENDO is not in the sort, so when
        ' one insurer has several years their order is left to the database.
        SqlCmd &= " ORDER BY TCD ASC , HCD ASC "

        ' Preset return value. It becomes True only after the Try block completes, and failures
        ' leave through the rethrow in Catch. A caller therefore sees True whenever no exception
        ' escapes, including when no rows were written.
        DJOY07034 = False

        ''2014/07/02 東京対応 複数データ作成対応 開始年度-終了年度
        '年報 作成
        'ファイル書込み
        Dim sw As IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Everything written below is ASCII digits, minus signs,
            ' blanks or CRLF, so each character is one byte and each 1024-character record is 1024
            ' bytes plus its line break.
            Dim sjisEnc As System.Text.Encoding =
                System.Text.Encoding.GetEncoding(932)
            ' Reset before the file is opened, so the Finally block can tell from this call alone
            ' whether any row was written.
            OUTCNT = 0
            ' Append is False, so an existing file at gPATH is overwritten, not extended.
            sw = New IO.StreamWriter(gPATH, False, sjisEnc)


            '選択された都道府県，保険者の月報データをすべて出力する
            cmd = dbj.ExecuteSql2(SqlCmd)


            ' With no rows, nothing is written and OUTCNT stays 0, so the Finally block removes
            ' the empty file that the writer created.
            If cmd.HasRows = True Then
                ' Each row yields exactly three records, in the order 01, 02, 03, before the next
                ' row is read.
                Do While cmd.Read()
                    Dim date_w As Date = cmd("tb1_NENDO")
                    ' Two-digit year of NENDO, the first header field of records 02 and 03. For
                    ' example, a NENDO of 2019-04-01 gives "19". Record 01 computes the same value
                    ' inline.
                    Dim ﾚｺｰﾄﾞ識別1 As String = Date.Parse(cmd("tb1_NENDO")).ToString("yy") '[data_m("NENDO")]

                    ' Prefecture code padded to two digits, so 1 becomes "01". A value of 100 or
                    ' more would print three digits and shift every following field of the record.
                    Dim 都道府県番号 As String = Val(cmd("tb1_TCD")).ToString("00")    '[data_m("TCD")]
                    ' Reads OLDHCD for this insurer from the insurer master. The condition splices
                    ' in the row's HCD and TCD unquoted.
                    Dim wHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))
                    ' An OLDHCD of "0" is treated the same as no OLDHCD at all.
                    If wHCD = "0" Then wHCD = ""
                    ' Insurer number used in all three headers: OLDHCD when one is present,
                    ' otherwise the row's HCD. For example, OLDHCD "0" with HCD 12 gives 12.
                    Dim 保険者番号 As String = If(wHCD = "", cmd("tb1_HCD"), wHCD)
                    ' Three-digit form of that number, so 12 becomes "012". A four-digit value
                    ' would widen the header and shift the rest of the record.
                    Dim ﾚｺｰﾄﾞ識別2 As String = Val(保険者番号).ToString("000")
                    ' Creation date in yyMMdd, read from the clock once per row. A run that
                    ' crosses midnight stamps later rows with the next day, but all three records
                    ' of one row always share a date.
                    Dim データ作成年月日 As String = Date.Today.ToString("yyMMdd")
                    ' Single DIV digit from the insurer master. Val yields 0 for an empty or
                    ' non-numeric result, which prints as "0".
                    Dim DIV As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))).ToString("0")
                    ' Rate from 基礎率 for this row's NENDO and category code 09, multiplied by
                    ' 100000000 so a fractional rate becomes a whole number; 0.0123, for instance,
                    ' becomes 1230000. It is kept as text and becomes the first numeric field of
                    ' record 01.
                    Dim D16 As String = CStr(Refer2("基礎率", "率", "年度='" & cmd("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 + 0)

                    ' Cleared per row so each write carries only the current row's three records.
                    x = ""
                    ''２．データレコード
                    ''
                    ''    01.地方公共団体コード      3-2   1-7  Asis=KBPREF+KBMCPL  Tobe=KBPREF+KBMCPL
                    ''    02.主たる医療保険者番号    3-9   8-10 KBHOKN
                    ''    03.入力内容                3-17  11-12
                    ''    04.月報年                  3-21  13-14 SYEAR
                    ''    05.月報月                  3-22  15-16 SMONTH
                    ''    06.加入者等                3-23  17-29
                    ''    07.本月分 小計              3-24  30-41

                    ''    08.移行準備加入者給付（加入者数・件数） 3-26  42-53
                    ''    09.移行準備加入者給付（日数）           3-34  54-65

                    ''    10.本人　一般（加入者数・件数） 3-44  66-77
                    ''    11.本人　一般（日数）           3-52  78-89
                    ''    12.本人　一般(食事)（加入者数・件数）3-62  90-101
                    ''    13.本人　一般(食事)（日数）           3-70  102-113
                    ''    14.家族　一般（加入者数・件数） 3-80  114-125
                    ''    15.家族　一般（日数）           3-88  126-137

                    ''    16.本人　高額（加入者数・件数） 3-98   138-149
                    ''    17.本人　高額（日数）           3-106  150-161
                    ''    18.家族　高額（加入者数・件数） 3-116  162-173
                    ''    19.家族　高額（日数）           3-124  174-185

                    ''    20.本人　低所得（加入者数・件数） 3-134  186-197
                    ''    21.本人　低所得（日数）           3-142  198-209
                    ''    22.家族　低所得（加入者数・件数） 3-152  210-221
                    ''    23.家族　低所得（日数）           3-160  222-233

                    ''    24.本人　低所得Ⅱ（加入者数・件数） 3-170  234-245
                    ''    25.本人　低所得Ⅱ（日数）           3-178  246-257
                    ''    26.家族　低所得Ⅱ（加入者数・件数） 3-188  258-269
                    ''    27.家族　低所得Ⅱ（日数）           3-196  270-281

                    ''    28.本人　高額　競技（特定疾病、加入者数・件数） 3-170  282-293
                    ''    29.本人　高額　競技（特定疾病、日数）           3-178  294-305
                    ''    30.家族　高額　競技（特定疾病、加入者数・件数） 3-188  306-317
                    ''    31.家族　高額　競技（特定疾病、日数）           3-196  318-329

                    ''    32.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    ''    33.本人　高額　競技（長期、日数）           3-178  342-353
                    ''    34.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    ''    35.家族　高額　競技（長期、日数）           3-196  366-377

                    ''    36.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    ''    37.本人　高額　安定（長期、日数）           3-178  390-401
                    ''    38.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''    39.家族　高額　安定（長期、日数）           3-196  414-425

                    ''    40.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    ''    41.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    ''    42.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    ''    43.家族　高額　安定（限度額超過、日数）           3-196  462-593


                    ''    計                                           3-202  594-781
                    ''
                    ''
                    ''    地方公共団体コード                3-2   1-5
                    ''    月報年                           3-21  6-7
                    ''    月報月                           3-22  8-9
                    ''    レコード識別コード                3-31  10-11
                    ''    年                              3-204 12-13

                    ''
                    ''    '全レコードに当データは共通とする
                    ''    ０４．月報年（西暦下２桁）        3-201 3-10
                    ''    ０５．月報月（２桁）              3-201 3-11
                    ''
                    ''    '第１レコード
                    ''    データレコードの数              3-32  12-17
                    ''
                    ''    '第２レコード〜
                    ''    レコードカウント                3-32  18-23
                    ''
                    ''    保険者番号（２つ目以降はデータレコードに同じ）
                    ''    ０２．主たる医療保険者番号       3-201 18-27

                    x = x & Date.Parse(cmd("tb1_NENDO")).ToString("yy")
                    ' Record 01 header continues after the two-digit year with the prefecture (2
                    ' characters) and the insurer number (3), resolved as OLDHCD or HCD. The
                    ' widths and order match the headers built for records 02 and 03.
                    x = x & Val(cmd("tb1_TCD")).ToString("00")    '[data_m("TCD")]
                    x = x & Val(保険者番号).ToString("000")
                    ' Record code that tells the three lines of one row apart: 01 here, 02 and 03
                    ' further down.
                    x = x & "01"
                    ' Six-character creation date, the same value used in records 02 and 03 of
                    ' this row.
                    x = x & データ作成年月日
                    ' DIV is fetched again with the same condition used for the DIV variable, so
                    ' this record gets the same digit as records 02 and 03.
                    x = x & Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))).ToString("0")
                    ' 84 blanks close the header. With 2+2+3+2+6+1 = 16 characters before them,
                    ' the header is 100 characters long in every record.
                    x = x & New String(" ", 84)       '　付加情報                3-33  64-84

                    ' Signed layout used for every numeric value: one sign character ("0" for zero
                    ' or positive, "-" for negative), then the absolute value padded to 12 digits,
                    ' 13 characters in all. For example, 1230000 gives "0000001230000" and -45
                    ' gives "-000000000045". The format rounds a fractional value to a whole
                    ' number, and a value above 12 digits widens the field and shifts the rest of
                    ' the record.
                    x = x & If(D16 >= 0, "0" & Math.Abs(Decimal.Parse(D16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(D16)).ToString("000000000000"))      '　前月以前の不足金                                                            84              
                    '１？　本月分 小計              3-24  31-42
                    ''    本月（加入者数・件数）   65-76
                    '2.移行準備加入者給付（加入者数・件数） 3-26  42-53
                    '3.移行準備加入者給付（日数）           3-34  54-65
                    '4.本人　一般（加入者数・件数） 3-44  66-77
                    '5.本人　一般（日数）           3-52  78-89
                    '6.本人　一般（食事）（加入者数・件数） 3-62  90-101
                    '7.本人　一般（食事）（日数）           3-70  102-113
                    '8.家族　一般（加入者数・件数） 3-80  114-125
                    '9.家族　一般（日数）           3-88  126-137
                    '10.本人　高額（加入者数・件数） 3-98   138-149
                    '11.本人　高額（日数）           3-106  150-161
                    '12.家族　高額（加入者数・件数） 3-116  162-173
                    '13.家族　高額（日数）           3-124  174-185
                    '14.本人　低所得（加入者数・件数） 3-134  186-197
                    '15.本人　低所得（日数）           3-142  198-209
                    '16.家族　低所得（加入者数・件数） 3-152  210-221
                    '17.家族　低所得（日数）           3-160  222-233
                    '18.本人　低所得Ⅱ（加入者数・件数） 3-170  234-245
                    '19.本人　低所得Ⅱ（日数）           3-178  246-257
                    '20.家族　低所得Ⅱ（加入者数・件数） 3-188  258-269
                    '21.家族　低所得Ⅱ（日数）           3-196  270-281
                    '22.本人　高額　競技（特定疾病、加入者数・件数） 3-170  282-293
                    '23.本人　高額　競技（特定疾病、日数）           3-178  294-305
                    '24.家族　高額　競技（特定疾病、加入者数・件数） 3-188  306-317
                    '25.家族　高額　競技（特定疾病、日数）           3-196  318-329
                    '26.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    '27.本人　高額　競技（長期、日数）           3-178  342-353
                    '28.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    '29.家族　高額　競技（長期、日数）           3-196  366-377
                    '30.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    '31.本人　高額　安定（長期、日数）           3-178  390-401
                    '32.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    '33.家族　高額　安定（長期、日数）           3-196  414-425
                    '34.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    '35.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    '36.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '37.家族　高額　安定（限度額超過、日数）           3-196  462-593

                    '計                                           3-202  594-781
                    x = x & If(cmd("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"))
                    ' Fields are purely positional; the file carries no separators or names.
                    ' Inserting, dropping or reordering any of these lines moves every later field
                    ' of the record by 13 characters.
                    x = x & If(cmd("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"))
                    '4.本人　一般（加入者数・件数） 3-44  66-77
                    '5.本人　一般（日数）           3-52  78-89
                    x = x & If(cmd("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"))
                    ' Record 01 steps over column numbers ending in 4 or 0, so J0014, J0020, J0024
                    ' and the like are neither selected nor written.
                    x = x & If(cmd("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0016"))).ToString("000000000000"))
                    '6.本人　一般（食事）（加入者数・件数） 3-62  90-101
                    '7.本人　一般（食事）（日数）           3-70  102-113
                    x = x & If(cmd("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0017"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0017"))).ToString("000000000000"))
                    ' J0018 occupies characters 192-204 of record 01. The header takes 1-100 and
                    ' the rate 101-113, and J0011, J0012, J0013, J0015, J0016 and J0017 each take
                    ' 13 characters in turn, so field number p ends at 100 + 13 × p.
                    x = x & If(cmd("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"))
                    '8.家族　一般（加入者数・件数） 3-80  114-125
                    '9.家族　一般（日数）           3-88  126-137
                    x = x & If(cmd("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"))
                    ' Each value is parsed from its text form by Decimal.Parse, so the column's
                    ' string form must be a plain number for the line to succeed.
                    x = x & If(cmd("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0021"))).ToString("000000000000"))
                    '10.本人　高額（加入者数・件数） 3-98   138-149
                    '11.本人　高額（日数）           3-106  150-161
                    x = x & If(cmd("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0022"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0023"))).ToString("000000000000"))
                    '12.家族　高額（加入者数・件数） 3-116  162-173
                    '13.家族　高額（日数）           3-124  174-185
                    x = x & If(cmd("tb1_J0025") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0025"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0025"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0026"))).ToString("000000000000"))
                    '14.本人　低所得（加入者数・件数） 3-134  186-197
                    '15.本人　低所得（日数）           3-142  198-209
                    x = x & If(cmd("tb1_J0027") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0027"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0027"))).ToString("000000000000"))
                    ' The comparison with 0 only chooses the sign character. Both branches take
                    ' the digits from the absolute value, so 0 and -0 both come out as
                    ' "0000000000000".
                    x = x & If(cmd("tb1_J0028") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0028"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0028"))).ToString("000000000000"))
                    '16.家族　低所得（加入者数・件数） 3-152  210-221
                    '17.家族　低所得（日数）           3-160  222-233
                    x = x & If(cmd("tb1_J0029") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0029"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0029"))).ToString("000000000000"))
                    '18.本人　低所得Ⅱ（加入者数・件数） 3-170  234-245
                    '19.本人　低所得Ⅱ（日数）           3-178  246-257
                    x = x & If(cmd("tb1_J0031") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0031"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0032"))).ToString("000000000000"))
                    '20.家族　低所得Ⅱ（加入者数・件数） 3-188  258-269
                    '21.家族　低所得Ⅱ（日数）           3-196  270-281
                    x = x & If(cmd("tb1_J0033") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0033"))).ToString("000000000000"))
                    ' Record 01 continues in ascending column order. The position of each field in
                    ' the file follows only from the order of these append lines.
                    x = x & If(cmd("tb1_J0035") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0035"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0035"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0036") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0036"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0036"))).ToString("000000000000"))
                    ''24.本人　高額　競技（特定疾病、加入者数・件数） 3-170  282-293
                    ''25.本人　高額　競技（特定疾病、日数）           3-178  294-305
                    x = x & If(cmd("tb1_J0037") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0037"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0037"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0038") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0038"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0038"))).ToString("000000000000"))
                    ''26.家族　高額　競技（特定疾病、加入者数・件数） 3-188  306-317
                    ''27.家族　高額　競技（特定疾病、日数）           3-196  318-329
                    x = x & If(cmd("tb1_J0039") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0039"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0039"))).ToString("000000000000"))
                    ' A failing parse or lookup anywhere in these lines aborts the whole loop
                    ' through the Catch block, not just the current record.
                    x = x & If(cmd("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0041"))).ToString("000000000000"))
                    ''32.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    ''33.本人　高額　競技（長期、日数）           3-178  342-353
                    x = x & If(cmd("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0042"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0043"))).ToString("000000000000"))
                    ''34.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    ''35.家族　高額　競技（長期、日数）           3-196  366-377
                    x = x & If(cmd("tb1_J0045") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0045"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0045"))).ToString("000000000000"))
                    ''36.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    ''37.本人　高額　安定（長期、日数）           3-178  390-401
                    x = x & If(cmd("tb1_J0046") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0046"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0046"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0047") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0047"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0047"))).ToString("000000000000"))
                    ' Every field in this run has the same 13-character width, so the length of
                    ' record 01 depends only on how many of these lines there are.
                    x = x & If(cmd("tb1_J0048") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0048"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0048"))).ToString("000000000000"))
                    ''38.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''39.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0049") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0049"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0049"))).ToString("000000000000"))
                    ''40.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    ''41.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0051"))).ToString("000000000000"))
                    ' Fields J0051 to J0053 take positions 34 to 36 of record 01, counting the
                    ' rate field as position 1.
                    x = x & If(cmd("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0052"))).ToString("000000000000"))
                    ''42.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    ''43.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0053"))).ToString("000000000000"))


                    ' J0055 is field 37 of record 01, at characters 569-581. The run ends with
                    ' J0062 as field 43, at 647-659.
                    x = x & If(cmd("tb1_J0055") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0055"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0055"))).ToString("000000000000"))
                    ''32.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    ''33.本人　高額　競技（長期、日数）           3-178  342-353
                    x = x & If(cmd("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0056"))).ToString("000000000000"))
                    ' Same signed 13-character encoding as above, continuing record 01.
                    x = x & If(cmd("tb1_J0057") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0057"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0057"))).ToString("000000000000"))
                    ''34.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    ''35.家族　高額　競技（長期、日数）           3-196  366-377
                    x = x & If(cmd("tb1_J0058") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0058"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0058"))).ToString("000000000000"))
                    ' Record 01 holds 42 J fields plus the rate field, 43 numeric fields in all.
                    x = x & If(cmd("tb1_J0059") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0059"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0059"))).ToString("000000000000"))
                    ''36.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    ''37.本人　高額　安定（長期、日数）           3-178  390-401

                    x = x & If(cmd("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0061"))).ToString("000000000000"))
                    ''38.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''39.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0062"))).ToString("000000000000"))
                    ' 365 blanks pad record 01 to 1024 characters: 100 + 43 × 13 = 659, and 659 +
                    ' 365 = 1024. Adding or removing a field needs this count changed by 13 to
                    ' keep the length.
                    x = x & New String(" ", 365) '計

                    ' CRLF ends record 01. The next header is appended to the same buffer, so all
                    ' three records reach the file in one write.
                    x = x & vbCrLf
                    '１．全レコードに共通のデータ
                    '    '全レコードに当データは共通とする
                    '    ０１．地方公共団体コード          3-200  1-5
                    '    ０２．主たる医療保険者番号       3-201 6-14
                    '    ０４．月報年（2桁）              3-201 15-16
                    '    ０５．月報月（２桁）              3-201 17-18
                    '    ０７．レコード識別コード          3-31  19-20  02-08　※被保険者数とレコード　　　01-　件数および日数
                    '    ０８．データ作成年月日            3-3  21-26
                    '    年   3-204 27-28
                    x = x & ﾚｺｰﾄﾞ識別1
                    ' Record 02 header reuses the values computed once per row, so it matches
                    ' record 01's header except for the record code.
                    x = x & 都道府県番号   'Asis=KBPREF+KBMCPL  Tobe=KBPREF+KBMCPL
                    x = x & ﾚｺｰﾄﾞ識別2
                    ' Record code 02.
                    x = x & "02"
                    x = x & データ作成年月日
                    ' The DIV variable holds the same digit record 01 obtained from its own
                    ' lookup.
                    x = x & DIV
                    ' Same 84 blanks, keeping this header at 100 characters.
                    x = x & New String(" ", 84)       '　付加情報                3-33  64-84

                    '2.本人　一般（加入者数・件数） 3-44  66-77
                    '3.本人　一般（日数）           3-52  78-89
                    x = x & If(cmd("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0071"))).ToString("000000000000"))
                    '4.本人　一般（食事）（加入者数・件数） 3-62  90-101
                    '5.本人　一般（食事）（日数）           3-70  102-113
                    x = x & If(cmd("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0072"))).ToString("000000000000"))
                    '6.家族　一般（加入者数・件数） 3-80  114-125
                    '7.家族　一般（日数）           3-88  126-137
                    x = x & If(cmd("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0073"))).ToString("000000000000"))
                    '8.本人　高額（加入者数・件数） 3-98   138-149
                    '9.本人　高額（日数）           3-106  150-161
                    x = x & If(cmd("tb1_J0075") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0075"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0075"))).ToString("000000000000"))
                    '10.家族　高額（加入者数・件数） 3-116  162-173
                    '11.家族　高額（日数）           3-124  174-185
                    x = x & If(cmd("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0076"))).ToString("000000000000"))
                    '12.本人　低所得（加入者数・件数） 3-134  186-197
                    '13.本人　低所得（日数）           3-142  198-209
                    x = x & If(cmd("tb1_J0078") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0078"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0078"))).ToString("000000000000"))
                    '14.家族　低所得（加入者数・件数） 3-152  210-221
                    '15.家族　低所得（日数）           3-160  222-233
                    x = x & If(cmd("tb1_J0079") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0079"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0079"))).ToString("000000000000"))
                    '16.本人　低所得Ⅱ（加入者数・件数） 3-170  234-245
                    '17.本人　低所得Ⅱ（日数）           3-178  246-257
                    x = x & If(cmd("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0081"))).ToString("000000000000"))
                    '18.家族　低所得Ⅱ（加入者数・件数） 3-188  258-269
                    '19.家族　低所得Ⅱ（日数）           3-196  270-281
                    x = x & If(cmd("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0082"))).ToString("000000000000"))
                    '20.本人　高額　競技（特定疾病、加入者数・件数） 3-170  282-293
                    '21.本人　高額　競技（特定疾病、日数）           3-178  294-305
                    x = x & If(cmd("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0083"))).ToString("000000000000"))
                    '22.家族　高額　競技（特定疾病、加入者数・件数） 3-188  306-317
                    '23.家族　高額　競技（特定疾病、日数）           3-196  318-329
                    x = x & If(cmd("tb1_J0085") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0085"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0085"))).ToString("000000000000"))
                    '24.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    '25.本人　高額　競技（長期、日数）           3-178  342-353
                    x = x & If(cmd("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0086"))).ToString("000000000000"))
                    '26.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    '27.家族　高額　競技（長期、日数）           3-196  366-377
                    x = x & If(cmd("tb1_J0088") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0088"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0088"))).ToString("000000000000"))
                    '28.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    '29.本人　高額　安定（長期、日数）           3-178  390-401
                    x = x & If(cmd("tb1_J0089") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0089"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0089"))).ToString("000000000000"))
                    '30.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    '31.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0091"))).ToString("000000000000"))
                    '32.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    '33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0092"))).ToString("000000000000"))
                    '34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0093"))).ToString("000000000000"))

                    ' Record 02 has no rate field, so its numeric part starts at character 101
                    ' with J0071.
                    x = x & If(cmd("tb1_J0095") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0095"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0095"))).ToString("000000000000"))
                    '33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0096"))).ToString("000000000000"))
                    '34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0098") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0098"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0098"))).ToString("000000000000"))
                    '2018/07/10 無料定額訪問看護分
                    ''38.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''39.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0099") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0099"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0099"))).ToString("000000000000"))

                    ' J0101 is field 22 of record 02, at characters 374-386, preceded by 21 fields
                    ' from J0071 through J0099.
                    x = x & If(cmd("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0101"))).ToString("000000000000"))
                    ' Record 02 skips columns in its own pattern (J0074, J0077, J0080, J0084 and
                    ' others), which differs from record 01's pattern.
                    x = x & If(cmd("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0102"))).ToString("000000000000"))
                    '34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0103"))).ToString("000000000000"))


                    ' Same signed encoding as every other J field; the value's own sign decides
                    ' the first character.
                    x = x & If(cmd("tb1_J0105") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0105"))).ToString("000000000000"))
                    '33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0106"))).ToString("000000000000"))
                    '34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0108") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0108"))).ToString("000000000000"))

                    ' Continues record 02 in ascending column order.
                    x = x & If(cmd("tb1_J0109") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0109"))).ToString("000000000000"))


                    ' A positive and a negative value of equal size differ only in the first
                    ' character, "0" against "-".
                    x = x & If(cmd("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0111"))).ToString("000000000000"))
                    '33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0112"))).ToString("000000000000"))
                    '34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0113"))).ToString("000000000000"))

                    ' Continues record 02; each added or removed field here changes the padding
                    ' count at the end of the record.
                    x = x & If(cmd("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0115"))).ToString("000000000000"))
                    '33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0116") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0116"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0116"))).ToString("000000000000"))
                    '34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    '35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0118") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0118"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0118"))).ToString("000000000000"))

                    ' Second-to-last pair of record 02 fields.
                    x = x & If(cmd("tb1_J0119") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0119"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0119"))).ToString("000000000000"))

                    ' J0121 and J0122 are the last fields of record 02, positions 36 and 37,
                    ' ending at character 581.
                    x = x & If(cmd("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0121"))).ToString("000000000000"))
                    '33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0122"))).ToString("000000000000"))


                    ' 443 blanks pad record 02: 100 + 37 × 13 = 581, and 581 + 443 = 1024.
                    x = x & New String(" ", 443) '計

                    ' CRLF ends record 02.
                    x = x & vbCrLf
                    '１．全レコードに共通のデータ
                    '    '全レコードに当データは共通とする
                    '    ０１．地方公共団体コード          3-200  1-5
                    '    ０２．主たる医療保険者番号       3-201 6-14
                    '    ０４．月報年（2桁）              3-201 15-16
                    '    ０５．月報月（２桁）              3-201 17-18
                    '    ０７．レコード識別コード          3-31  19-20  02-08　※被保険者数とレコード　　　01-　件数および日数
                    '    ０８．データ作成年月日            3-3  21-26
                    '    年   3-204 27-28
                    x = x & ﾚｺｰﾄﾞ識別1
                    ' Record 03 header uses the same per-row values as record 02, again differing
                    ' only in the record code.
                    x = x & 都道府県番号   'Asis=KBPREF+KBMCPL  Tobe=KBPREF+KBMCPL
                    x = x & ﾚｺｰﾄﾞ識別2
                    ' Record code 03, the last record for this row.
                    x = x & "03"
                    x = x & データ作成年月日
                    x = x & DIV
                    ' Same 84 blanks, so record 03's numeric part also starts at character 101.
                    x = x & New String(" ", 84)       '　付加情報                3-33  64-84


                    ''2.本人　一般（加入者数・件数） 3-44  66-77
                    ''3.本人　一般（日数）           3-52  78-89
                    x = x & If(cmd("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0131"))).ToString("000000000000"))
                    ''4.本人　一般（食事）（加入者数・件数） 3-62  90-101
                    ''5.本人　一般（食事）（日数）           3-70  102-113
                    x = x & If(cmd("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0132"))).ToString("000000000000"))
                    ''6.家族　一般（加入者数・件数） 3-80  114-125
                    ''7.家族　一般（日数）           3-88  126-137
                    x = x & If(cmd("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0133"))).ToString("000000000000"))
                    ''8.本人　高額（加入者数・件数） 3-98   138-149
                    ''9.本人　高額（日数）           3-106  150-161
                    x = x & If(cmd("tb1_J0135") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0135"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0135"))).ToString("000000000000"))
                    ' Continues record 03 from J0131 in ascending column order.
                    x = x & If(cmd("tb1_J0136") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0136"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0136"))).ToString("000000000000"))
                    ''10.家族　高額（加入者数・件数） 3-116  162-173
                    ''11.家族　高額（日数）           3-124  174-185
                    x = x & If(cmd("tb1_J0137") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0137"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0137"))).ToString("000000000000"))
                    ''12.本人　低所得（加入者数・件数） 3-134  186-197
                    ''13.本人　低所得（日数）           3-142  198-209
                    x = x & If(cmd("tb1_J0138") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0138"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0138"))).ToString("000000000000"))
                    ''14.家族　低所得（加入者数・件数） 3-152  210-221
                    ''15.家族　低所得（日数）           3-160  222-233
                    x = x & If(cmd("tb1_J0139") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0139"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0139"))).ToString("000000000000"))
                    ''16.本人　低所得Ⅱ（加入者数・件数） 3-170  234-245
                    ''17.本人　低所得Ⅱ（日数）           3-178  246-257
                    x = x & If(cmd("tb1_J0141") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0141"))).ToString("000000000000"))
                    ''18.家族　低所得Ⅱ（加入者数・件数） 3-188  258-269
                    ''19.家族　低所得Ⅱ（日数）           3-196  270-281
                    x = x & If(cmd("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0142"))).ToString("000000000000"))
                    ''20.本人　高額　競技（特定疾病、加入者数・件数） 3-170  282-293
                    ''21.本人　高額　競技（特定疾病、日数）           3-178  294-305
                    x = x & If(cmd("tb1_J0143") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0143"))).ToString("000000000000"))
                    ''22.家族　高額　競技（特定疾病、加入者数・件数） 3-188  306-317
                    ''23.家族　高額　競技（特定疾病、日数）           3-196  318-329
                    x = x & If(cmd("tb1_J0145") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0145"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0145"))).ToString("000000000000"))
                    ''24.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    ''25.本人　高額　競技（長期、日数）           3-178  342-353
                    x = x & If(cmd("tb1_J0146") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0146"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0146"))).ToString("000000000000"))
                    ' Record 03 skips column numbers ending in 4 or 0, as record 01 does.
                    x = x & If(cmd("tb1_J0147") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0147"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0147"))).ToString("000000000000"))
                    ''26.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    ''27.家族　高額　競技（長期、日数）           3-196  366-377
                    x = x & If(cmd("tb1_J0148") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0148"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0148"))).ToString("000000000000"))
                    ''28.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    ''29.本人　高額　安定（長期、日数）           3-178  390-401
                    x = x & If(cmd("tb1_J0149") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0149"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0149"))).ToString("000000000000"))
                    ''30.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''31.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0151"))).ToString("000000000000"))
                    ''32.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    ''33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0152"))).ToString("000000000000"))


                    ' After J0152 the sequence jumps to J0161. J0161 is field 19 of record 03, at
                    ' characters 335-347.
                    x = x & If(cmd("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0161"))).ToString("000000000000"))
                    ''24.本人　高額　競技（長期、加入者数・件数） 3-170  330-341
                    ''25.本人　高額　競技（長期、日数）           3-178  342-353
                    x = x & If(cmd("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0162"))).ToString("000000000000"))
                    ''26.家族　高額　競技（長期、加入者数・件数） 3-188  354-365
                    ''27.家族　高額　競技（長期、日数）           3-196  366-377
                    x = x & If(cmd("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0163"))).ToString("000000000000"))
                    ''28.本人　高額　安定（長期、加入者数・件数） 3-170  378-389
                    ''29.本人　高額　安定（長期、日数）           3-178  390-401
                    x = x & If(cmd("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0165"))).ToString("000000000000"))
                    ''30.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''31.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0166") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0166"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0166"))).ToString("000000000000"))
                    ''32.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    ''33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0167") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0167"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0167"))).ToString("000000000000"))
                    ''34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    ''35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0168") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0168"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0168"))).ToString("000000000000"))
                    ' Continues record 03; every field keeps the 13-character width.
                    x = x & If(cmd("tb1_J0169") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0169"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0169"))).ToString("000000000000"))


                    ' Record 03 goes on from J0171 after skipping J0170.
                    x = x & If(cmd("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0171"))).ToString("000000000000"))
                    ''30.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''31.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0172"))).ToString("000000000000"))
                    ''32.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    ''33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0173"))).ToString("000000000000"))
                    ''34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    ''35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0175"))).ToString("000000000000"))

                    ' Continues record 03 with J0176.
                    x = x & If(cmd("tb1_J0176") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0176"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0176"))).ToString("000000000000"))
                    ''30.家族　高額　安定（長期、加入者数・件数） 3-188  402-413
                    ''31.家族　高額　安定（長期、日数）           3-196  414-425
                    x = x & If(cmd("tb1_J0177") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0177"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0177"))).ToString("000000000000"))
                    ''32.本人　高額　安定（限度額超過、加入者数・件数） 3-170  426-437
                    ''33.本人　高額　安定（限度額超過、日数）           3-178  438-449
                    x = x & If(cmd("tb1_J0178") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0178"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0178"))).ToString("000000000000"))
                    ''34.家族　高額　安定（限度額超過、加入者数・件数） 3-188  450-461
                    ''35.家族　高額　安定（限度額超過、日数）           3-196  462-593
                    x = x & If(cmd("tb1_J0179") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0179"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0179"))).ToString("000000000000"))
                    ''20.本人　高額　競技（特定疾病、加入者数・件数） 3-170  282-293

                    x = x & If(cmd("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0181"))).ToString("000000000000"))

                    ' J0181 and J0182 are followed directly by J0191, since the columns in between
                    ' are not selected.
                    x = x & If(cmd("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0182"))).ToString("000000000000"))


                    ' J0191 and J0192 use the plain encoding, unlike J0193 below.
                    x = x & If(cmd("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0191"))).ToString("000000000000"))
                    x = x & If(cmd("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0192"))).ToString("000000000000"))

                    ' J0193 alone among the J columns is multiplied by 100000000 before parsing,
                    ' the same scaling applied to the rate in record 01. For example, 0.5 becomes
                    ' 50000000 and is written as "0000050000000". The sign test uses the unscaled
                    ' value, which has the same sign.
                    x = x & If(cmd("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0193") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0193") * 100000000)).ToString("000000000000"))

                    ' 417 blanks pad record 03: 100 + 39 × 13 = 607, and 607 + 417 = 1024.
                    x = x & New String(" ", 417) '計

                    ' Final CRLF, so each row adds exactly three lines to the file, each ending in
                    ' CRLF.
                    x = x & vbCrLf
                    ' One write per row carrying all three records. A failure on a later row
                    ' leaves the earlier rows already written.
                    sw.Write(x)

                    ' OUTCNT counts source rows, not lines; the file holds three lines per counted
                    ' row.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Close flushes the buffered text to gPATH on the normal path. The Dispose in Finally
            ' then has nothing left to release.
            sw.Close()

        Catch ex As Exception
            ' Any failure (query, lookup, parse or write) is rethrown with the method name
            ' prefixed and the original kept as the inner exception. The Finally block runs before
            ' it reaches the caller.
            Throw New Exception("DJOY07034 " & ex.Message, ex)
        Finally
            ' The writer is released before the file check below, so the file is not held open if
            ' it has to be deleted.
            If sw IsNot Nothing Then
                sw.Dispose()
            End If
            ' Runs on success and on failure alike. With no row written, the file at gPATH is
            ' removed. If an error struck after some rows, the partly written file stays and its
            ' rows are still added to JISCNT.
            If OUTCNT = 0 And (File.Exists(gPATH)) Then
                '  条件に当てはまるデータが無かった場合、Ｆｐｄデータファイルを削除する
                File.Delete(gPATH)
            Else
                ' JISCNT is added to, never reset, in this method. Repeated calls therefore build
                ' a running total of rows written across several files.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is released whether the loop completed or stopped on an error.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped. True does not mean a file exists, since an empty
        ' result deletes it.
        DJOY07034 = True

    End Function

End Class
