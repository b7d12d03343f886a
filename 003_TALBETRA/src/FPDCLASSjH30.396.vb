' Exports medical-expense receipt figures from JISY07041 into a fixed-width Shift-JIS text file,
' with one line per selected row. DJOY060401 first builds a SELECT over a year range and a
' prefecture, optionally narrowed to one insurer. It then streams the rows through an ODBC reader
' and builds each line from a 16-character header, padding and 65 numeric fields before writing
' it. It relies on shared members not declared in this method: dbj runs the query, Refer and
' Refer2 are called to fetch OLDHCD and DIV from 保険者マスタ, OUTCNT counts the lines this call writes,
' and JISCNT accumulates that count across calls. An output file that ends up with no lines is
' deleted rather than left empty.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    '受領状況（医療費）電計データ作成(国提供データ）
    '（JH30形式用の国提供データ作成）
    Public Function DJOY060401(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean = False
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it.
        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        ' Rebuilt from empty for each row, it holds one complete output record, including its
        ' CRLF, before it is written.
        Dim WW_LINEstr As String = ""
        Dim dateTmp As Date

        ' データ取得
        strsql = "select "
        ' Each column is aliased with a tb1_ prefix, and the loop reads it back only by that
        ' alias. Renaming or removing a column here therefore means changing the matching dr1(...)
        ' lookup too.
        strsql = strsql & " tb1.NENDO as tb1_NENDO"      '年度
        strsql = strsql & ",tb1.TCD as tb1_TCD"      '都道府県番号
        strsql = strsql & ",tb1.HCD as tb1_HCD"      '保険者番号
        ' From here the SELECT order mirrors the write order in the loop: the 65 figure columns
        ' from J5222 to J5561 each become one 13-character field, in this same sequence. Inserting
        ' a written column shifts the position of every later field in the file.
        strsql = strsql & ",tb1.J5222 as tb1_J5222"      '1-A　件数：一般-入院
        strsql = strsql & ",tb1.J5232 as tb1_J5232"      '1-B　件数：一般-入院外
        strsql = strsql & ",tb1.J5242 as tb1_J5242"      '1-C　件数：一般-歯科
        strsql = strsql & ",tb1.J5251 as tb1_J5251"      '2-A　件数：退職-入院
        strsql = strsql & ",tb1.J5252 as tb1_J5252"      '2-B　件数：退職-入院外
        strsql = strsql & ",tb1.J5253 as tb1_J5253"      '2-C　件数：退職-歯科
        strsql = strsql & ",tb1.J5261 as tb1_J5261"      '3-A　件数：後期-入院
        strsql = strsql & ",tb1.J5262 as tb1_J5262"      '3-B　件数：後期-入院外
        strsql = strsql & ",tb1.J5263 as tb1_J5263"      '3-C　件数：後期-歯科
        strsql = strsql & ",tb1.J5471 as tb1_J5471"      '4-A　件数：療養費
        strsql = strsql & ",tb1.J5472 as tb1_J5472"      '4-B　件数：訪問看護療養費
        strsql = strsql & ",tb1.J5473 as tb1_J5473"      '4-C　件数：医療
        strsql = strsql & ",tb1.J5281 as tb1_J5281"      '5-A　日数：一般-入院
        strsql = strsql & ",tb1.J5282 as tb1_J5282"      '5-B　日数：一般-入院外
        strsql = strsql & ",tb1.J5283 as tb1_J5283"      '5-C　日数：一般-歯科
        strsql = strsql & ",tb1.J5291 as tb1_J5291"      '6-A　日数：退職-入院
        strsql = strsql & ",tb1.J5292 as tb1_J5292"      '6-B　日数：退職-入院外
        strsql = strsql & ",tb1.J5293 as tb1_J5293"      '6-C　日数：退職-歯科
        strsql = strsql & ",tb1.J5301 as tb1_J5301"      '7-A　日数：後期-入院
        strsql = strsql & ",tb1.J5302 as tb1_J5302"      '7-B　日数：後期-入院外
        strsql = strsql & ",tb1.J5303 as tb1_J5303"      '7-C　日数：後期-歯科
        strsql = strsql & ",tb1.J5451 as tb1_J5451"      '8-A　日数：療養費
        strsql = strsql & ",tb1.J5452 as tb1_J5452"      '8-B　日数：訪問看護療養費
        strsql = strsql & ",tb1.J5453 as tb1_J5453"      '8-C　日数：医療
        strsql = strsql & ",tb1.J5321 as tb1_J5321"      '9-A　点数：一般-入院
        strsql = strsql & ",tb1.J5322 as tb1_J5322"      '9-B　点数：一般-入院外
        strsql = strsql & ",tb1.J5323 as tb1_J5323"      '9-C　点数：一般-歯科
        strsql = strsql & ",tb1.J5331 as tb1_J5331"      '10-A　点数：退職-入院
        strsql = strsql & ",tb1.J5332 as tb1_J5332"      '10-B　点数：退職-入院外
        strsql = strsql & ",tb1.J5333 as tb1_J5333"      '10-C　点数：退職-歯科
        strsql = strsql & ",tb1.J5371 as tb1_J5371"      '11-A　点数：後期-入院
        strsql = strsql & ",tb1.J5372 as tb1_J5372"      '11-B　点数：後期-入院外
        strsql = strsql & ",tb1.J5373 as tb1_J5373"      '11-C　点数：後期-歯科
        strsql = strsql & ",tb1.J5381 as tb1_J5381"      '12-A　全額：療養費
        strsql = strsql & ",tb1.J5382 as tb1_J5382"      '12-B　全額：食事・生活療養
        strsql = strsql & ",tb1.J5383 as tb1_J5383"      '12-C　全額：訪問看護療養費
        strsql = strsql & ",tb1.J5391 as tb1_J5391"      '13-A　全額：移送費
        strsql = strsql & ",tb1.J5392 as tb1_J5392"      '13-B　全額：訪問看護療養費
        strsql = strsql & ",tb1.J5393 as tb1_J5393"      '13-C　全額：その他
        strsql = strsql & ",tb1.J5401 as tb1_J5401"      '14-A　請求点数
        strsql = strsql & ",tb1.J5402 as tb1_J5402"      '14-B　決定点数
        strsql = strsql & ",tb1.J5403 as tb1_J5403"      '14-C　支給点数
        strsql = strsql & ",tb1.J5411 as tb1_J5411"      '15-A　請求点数
        strsql = strsql & ",tb1.J5412 as tb1_J5412"      '15-B　決定点数
        strsql = strsql & ",tb1.J5413 as tb1_J5413"      '15-C　支給点数
        strsql = strsql & ",tb1.J5421 as tb1_J5421"      '16-A　診療報酬明細書の発行枚数：請求点数
        strsql = strsql & ",tb1.J5422 as tb1_J5422"      '16-B　診療報酬明細書の発行枚数：決定点数
        strsql = strsql & ",tb1.J5423 as tb1_J5423"      '16-C　診療報酬明細書の発行枚数：支給点数
        strsql = strsql & ",tb1.J5431 as tb1_J5431"      '17-A　一部負担金：基本調定件数（千件）
        strsql = strsql & ",tb1.J5432 as tb1_J5432"      '17-B　一部負担金：基本調定金額（千円）
        strsql = strsql & ",tb1.J5433 as tb1_J5433"      '17-C　一部負担金：基本収入件数（千件）
        strsql = strsql & ",tb1.J5434 as tb1_J5434"      '17-D　一部負担金：基本収入金額（千円）
        strsql = strsql & ",tb1.J5441 as tb1_J5441"      '18-A　高額療養費：支給調定件数（千件）
        strsql = strsql & ",tb1.J5442 as tb1_J5442"      '18-B　高額療養費：支給調定金額（千円）
        strsql = strsql & ",tb1.J5443 as tb1_J5443"      '18-C　高額療養費：支給収入件数（千件）
        strsql = strsql & ",tb1.J5501 as tb1_J5501"      '20-A　件数：入院時食事・生活療養費
        strsql = strsql & ",tb1.J5511 as tb1_J5511"      '20-B　件数：訪問看護療養費
        strsql = strsql & ",tb1.J5521 as tb1_J5521"      '20-C　件数：地方単独事業
        strsql = strsql & ",tb1.J5531 as tb1_J5531"      '21-A　日数：入院時生活療養費
        strsql = strsql & ",tb1.J5532 as tb1_J5532"      '21-B　日数：訪問看護療養費
        strsql = strsql & ",tb1.J5533 as tb1_J5533"      '21-C　標準負担額（千件）
        strsql = strsql & ",tb1.J5534 as tb1_J5534"      '21-D　食事療養
        strsql = strsql & ",tb1.J5541 as tb1_J5541"      '22-A　全額負担額：入院時生活療養費
        strsql = strsql & ",tb1.J5551 as tb1_J5551"      '23-A　自己負担額：入院時生活療養費
        strsql = strsql & ",tb1.J5561 as tb1_J5561"      '25-A　自己負担額：一部負担金
        '分母
        strsql = strsql & " from JISY07041 as tb1 "

        '2019/11/20 引数追加
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then   '都道府県の場合
            ' Years are quoted with embedded single quotes doubled, and BETWEEN includes both
            ' ends, so equal start and end years select a single year. This branch, used when no
            ' insurer number is given, takes every qualifying insurer in the prefecture. Apart
            ' from the HCD filter the two branches are identical, so any other condition change
            ' must be made in both.
            strsql = strsql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' The prefecture number is appended bare, without quotes or escaping, so it must
            ' already be numeric text for the SQL to parse.
            strsql = strsql & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' Keeps only rows whose insurer exists in 保険者マスタ under the same prefecture, so the
            ' per-row lookups below query a key present in that master.
            strsql = strsql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' A scalar subquery: rows pass only when the matching 報告マスタ flag J_FPD equals 1. If no
            ' 報告マスタ row matches, the subquery yields NULL and the comparison is not true, so the
            ' row is dropped. In standard SQL, more than one matching row makes the subquery fail
            ' at run time.
            strsql = strsql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Excludes insurer codes 901 through 914, compared as quoted strings.
            strsql = strsql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            strsql = strsql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strsql = strsql & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' Single-insurer branch: the insurer number is appended bare, like the prefecture
            ' number, and narrows the result to that one HCD.
            strsql = strsql & "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strsql = strsql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strsql = strsql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            strsql = strsql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Unqualified names resolve to tb1, the only table in the outer FROM. Output lines
        ' therefore come out grouped by prefecture, with insurer codes ascending within each
        ' prefecture.
        strsql = strsql & " ORDER BY TCD ASC , HCD ASC "

        rtn = False
        ' Declared outside Try so that Finally can dispose it even when opening the file or
        ' running the query throws.
        Dim sw As System.IO.StreamWriter = Nothing
        Try


            ' Code page 932 is the Japanese Shift-JIS encoding; the header and figures written
            ' here are all ASCII digits, signs and spaces.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT must be zeroed before anything can throw. Finally reads it to choose between
            ' deleting the file and adding to JISCNT.
            OUTCNT = 0
            ' The False argument overwrites any existing file at gPATH instead of appending, so a
            ' rerun replaces the previous output.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            ' The reader is consumed forward-only in a single pass, with values fetched by the
            ' alias names defined in the SELECT above.
            dr1 = dbj.ExecuteSql2(strsql)

            ' With no rows nothing is written and OUTCNT stays 0, so Finally deletes the freshly
            ' created empty file.
            If dr1.HasRows Then          ' データを読込む
                ' Produces exactly one output line per reader row; no grouping or totals are
                ' computed here.
                While dr1.Read = True

                    dateTmp = dr1("tb1_NENDO")

                    ' Looks up OLDHCD for the current row's insurer, passing HCD and TCD unquoted
                    ' in the condition. The result decides only which insurer number is printed,
                    ' not the key used for lookups.
                    Dim W_OLDHCD As String = Refer("保険者マスタ",
                                                "OLDHCD", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))

                    'OLDHCDが0なら変換しない
                    If W_OLDHCD = "0" Then
                        ' A stored 0 means there is no old number; blanking it lets the fallback
                        ' below pick the current HCD.
                        W_OLDHCD = ""
                    End If

                    ' Example: OLDHCD '0' becomes '' and HCD 123 is printed as 123, while OLDHCD
                    ' '45' prints 045 instead. The substituted code appears only in the output
                    ' line; the DIV lookup below still keys on the current HCD.
                    Dim WW_HCD2 As String = If(W_OLDHCD <> "", W_OLDHCD, dr1("tb1_HCD"))


                    ' The header is 16 characters when DIV is one digit: the two-digit year of
                    ' NENDO parsed as a date, the prefecture as 00 (TCD 1 gives 01), the insurer
                    ' as 000, the constant form code 01, today's date as yyMMdd, and DIV. Val
                    ' turns non-numeric text into 0, so a bad code prints as zeros. A DIV of 10 or
                    ' more, or a code wider than its mask, lengthens the header and shifts every
                    ' later field. The 84 spaces bring the fixed part to 100 characters.
                    WW_LINEstr = ""

                    '年度
                    WW_LINEstr = WW_LINEstr & DateTime.Parse(dr1("tb1_NENDO")).ToString("yy")

                    '都道府県番号
                    WW_LINEstr = WW_LINEstr & Val(dr1("tb1_TCD")).ToString("00")

                    '保険者番号
                    WW_LINEstr = WW_LINEstr & Val(WW_HCD2).ToString("000")

                    '様式番号
                    WW_LINEstr = WW_LINEstr & "01"

                    '作成年月日
                    WW_LINEstr = WW_LINEstr & DateTime.Today.ToString("yyMMdd")

                    '連番
                    WW_LINEstr = WW_LINEstr & Val(Refer2("保険者マスタ",
                                                     "DIV",
                                                     "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")

                    'スペース(84)
                    WW_LINEstr = WW_LINEstr & StrDup(84, " ")


                    ' Signed encoding used by most fields: one sign character ('0' for zero or
                    ' positive, '-' for negative), then the absolute value as 12 zero-padded
                    ' digits, 13 characters in all. Example: 45 gives 0000000000045 and -45 gives
                    ' -000000000045. Fractions are rounded to a whole number by the format, and a
                    ' magnitude over 12 digits widens the field instead of being cut.
                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5222") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5222"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5222"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5232") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5232"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5232"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5242") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5242"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5242"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5251") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5251"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5251"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5252") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5252"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5252"))).ToString("000000000000"))


                    ' Unsigned scaled encoding, unlike its neighbours. The value is multiplied by
                    ' 10^12, its absolute value taken, and the result padded to 13 digits with no
                    ' sign character, which keeps the 13-character width. Example: 0 gives
                    ' 0000000000000, 0.25 gives 0250000000000 and 1 gives 1000000000000. A
                    ' negative value prints like its positive counterpart, and any value of 10 or
                    ' more yields 14 or more digits, shifting later fields.
                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5253") * 1000000000000))).ToString("0000000000000").ToString

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5261") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5261"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5261"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5262") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5262"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5262"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5263") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5263"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5263"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5471") >= 0,
                                                    "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5471"))).ToString("000000000000"),
                                                    "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5471"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5472") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5472"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5472"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5473") >= 0,
                                                    "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5473"))).ToString("000000000000"),
                                                    "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5473"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5281") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5281"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5281"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5282") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5282"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5282"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5283") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5283"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5283"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5291") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5291"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5291"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5292") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5292"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5292"))).ToString("000000000000"))


                    ' Same ×10^12 unsigned encoding as the 退職-歯科 count field; a zero value writes
                    ' thirteen zeros.
                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5293") * 1000000000000))).ToString("0000000000000").ToString


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5301") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5301"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5301"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5302") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5302"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5302"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5303") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5303"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5303"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5451") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5451"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5451"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5452") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5452"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5452"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5453") >= 0,
                                                    "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5453"))).ToString("000000000000"),
                                                    "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5453"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5321") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5321"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5321"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5322") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5322"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5322"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5323") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5323"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5323"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5331") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5331"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5331"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5332") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5332"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5332"))).ToString("000000000000"))

                    ' The ×10^12 unsigned encoding again, here for the 退職-歯科 points column, so its
                    ' width also depends on the value staying below 10.
                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5333") * 1000000000000))).ToString("0000000000000").ToString


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5371") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5371"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5371"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5372") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5372"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5372"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5373") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5373"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5373"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5381") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5381"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5381"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5382") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5382"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5382"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5383") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5383"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5383"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5391") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5391"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5391"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5392") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5392"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5392"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5393") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5393"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5393"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5401") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5401"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5401"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5402") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5402"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5402"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5403") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5403"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5403"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5411") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5411"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5411"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5412") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5412"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5412"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5413") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5413"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5413"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5421") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5421"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5421"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5422") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5422"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5422"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5423") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5423"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5423"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5431") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5431"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5431"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5432") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5432"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5432"))).ToString("000000000000"))


                    ' J5433 and J5434 on the next line both use the ×10^12 unsigned encoding
                    ' rather than the signed one, so neither carries a sign character.
                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5433") * 1000000000000))).ToString("0000000000000").ToString


                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5434") * 1000000000000))).ToString("0000000000000").ToString

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5441") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5441"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5441"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5442") >= 0,
                                                     "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5442"))).ToString("000000000000"),
                                                     "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5442"))).ToString("000000000000"))


                    ' J5443, the third figure of the 18 group, is also written in the unsigned
                    ' ×10^12 encoding, while J5441 and J5442 before it are signed.
                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5443") * 1000000000000))).ToString("0000000000000").ToString


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5501") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5501"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5501"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5511") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5511"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5511"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5521") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5521"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5521"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5531") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5531"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5531"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5532") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5532"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5532"))).ToString("000000000000"))


                    ' Signed encoding, but with the value first multiplied by 100,000. Example:
                    ' 1.5 becomes 150000 and is written as 0000000150000, and -0.002 becomes -200
                    ' and is written as -000000000200. The sign is decided on the unscaled value,
                    ' which always has the same sign as the scaled one.
                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5533") >= 0,
                                               "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5533") * 100000)).ToString("000000000000"),
                                               "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5533") * 100000)).ToString("000000000000"))

                    ' The last field using the ×10^12 unsigned encoding; the three fields after it
                    ' are signed.
                    WW_LINEstr = WW_LINEstr & (Math.Abs(Decimal.Parse(dr1("tb1_J5534") * 1000000000000))).ToString("0000000000000").ToString


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5541") >= 0,
                                                        "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5541"))).ToString("000000000000"),
                                                        "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5541"))).ToString("000000000000"))


                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5551") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5551"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5551"))).ToString("000000000000"))

                    WW_LINEstr = WW_LINEstr & If(dr1("tb1_J5561") >= 0,
                                                      "0" & Math.Abs(Decimal.Parse(dr1("tb1_J5561"))).ToString("000000000000"),
                                                      "-" & Math.Abs(Decimal.Parse(dr1("tb1_J5561"))).ToString("000000000000"))

                    'スペース(79)
                    WW_LINEstr = WW_LINEstr & StrDup(79, " ")

                    ' The 100-character fixed part plus 65 fields of 13 characters plus the 79
                    ' trailing spaces make each record 1024 characters when every field has its
                    ' nominal width. CRLF then ends the line.
                    WW_LINEstr = WW_LINEstr & vbCrLf


                    '１行出力
                    sw.Write(WW_LINEstr)
                    ' Counts lines actually written. It is incremented only after Write returns,
                    ' so a failure mid-row does not count that row.
                    OUTCNT = OUTCNT + 1
                End While
            End If


            ' Closing here flushes the buffered text inside the Try, so a failure at flush time is
            ' wrapped and reported like any other. The later Dispose on the closed writer has no
            ' further effect.
            sw.Close()


        Catch ex As Exception
            ' Any failure, including query, parse and file errors, is rethrown with the method
            ' name prefixed to the message and the original kept as InnerException, so callers see
            ' which export failed.
            Throw New Exception("DJOY060401 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, releasing the file handle before the file may be
            ' deleted just below.
            If sw IsNot Nothing Then sw.Dispose()
            ' This also runs while an exception is propagating. A failure before the first line
            ' leaves no file. A failure after some lines keeps the partial file and still adds
            ' those lines to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT accumulates line counts across calls and grows only when this call wrote
                ' at least one line.
                JISCNT = JISCNT + OUTCNT
            End If

            ' dr1 stays Nothing if opening the writer or running the query failed first, hence the
            ' check.
            If Not dr1 Is Nothing Then
                dr1.Dispose()
            End If
        End Try

        ' Reached only when nothing threw, so the function either returns True or raises. Callers
        ' must rely on exceptions, not a False result, to detect failure.
        rtn = True
        Return rtn
    End Function

End Class
