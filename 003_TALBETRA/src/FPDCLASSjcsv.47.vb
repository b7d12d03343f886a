' Exports one fiscal year of data for one prefecture code to a Shift_JIS CSV file at pPATH, one
' row per insurer found in both tables JISY07021 and JISY07022. JY06022CV builds the SQL text,
' opens the writer, writes a fixed header row, runs the query through DBJ.ExecuteSql2 and formats
' every returned row into the same 76 fields in header order. g選択 = 0 selects the single insurer
' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 selects the insurers whose SEL is 1 in 保険者マスタ. The number of rows
' written is added to the shared counter JISCNT, and a file that has only the header is deleted.
' Option Strict Off is needed because the reader's Object values are compared with strings and
' passed to Replace and Decimal.Parse through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Text
Imports System.IO


Partial Public Class FPDCLASSjcsv
    '    保険者マスタ

    '    集計処理件数

#Region "JY06022CV  鹿児島提出用INTERFACEファイル(CSV)作成  (様式2-4)"
    '解説

    '機能 : 鹿児島提出用INTERFACEファイル(CSV)作成

    '返り値 : True = 処理終了
    Public Function JY06022CV(g選択 As Integer, ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        'カーソル
        Dim HIHO_DR As OdbcDataReader = Nothing    'DB用

        ' The query is built up piece by piece. Every selected column gets a tb1_ or tb2_ alias,
        ' and the loop reads values by those exact names, so renaming an alias here means changing
        ' the matching HIHO_DR lookup below.
        Dim SQLSTR As String = ""

        'CSV項目
        Dim line As String = ""

        'ＣＳＶ出力フラグ
        Dim bPutFg As Boolean = False

        ' Counts the data rows actually written. In the Finally block this decides whether the
        ' file is deleted (zero) or the count is added to JISCNT.
        Dim jisCount As Integer = 0
        '________________________
        '************************
        '帳票ＳＱＬ
        '************************
        SQLSTR = "SELECT "
        ' tb1 fields J2040nn to J2045nn come in seven groups, nn = 01 to 07. The header renumbers
        ' them as J20x0, J20x1, J20x4 and J20x5 with x = 4 + (nn - 1), so group 02's J204402
        ' appears under "J2054" and group 07's J204007 under "J2100".
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J2021 As tb1_J2021"
        SQLSTR &= ",tb1.J2031 As tb1_J2031"
        SQLSTR &= ",tb1.J204001 As tb1_J204001"
        SQLSTR &= ",tb1.J204101 As tb1_J204101"
        SQLSTR &= ",tb1.J204401 As tb1_J204401"
        SQLSTR &= ",tb1.J204501 As tb1_J204501"
        SQLSTR &= ",tb1.J204002 As tb1_J204002"
        SQLSTR &= ",tb1.J204102 As tb1_J204102"
        SQLSTR &= ",tb1.J204402 As tb1_J204402"
        SQLSTR &= ",tb1.J204502 As tb1_J204502"
        SQLSTR &= ",tb1.J204003 As tb1_J204003"
        SQLSTR &= ",tb1.J204103 As tb1_J204103"
        SQLSTR &= ",tb1.J204403 As tb1_J204403"
        SQLSTR &= ",tb1.J204503 As tb1_J204503"
        SQLSTR &= ",tb1.J204004 As tb1_J204004"
        SQLSTR &= ",tb1.J204104 As tb1_J204104"
        SQLSTR &= ",tb1.J204404 As tb1_J204404"
        SQLSTR &= ",tb1.J204504 As tb1_J204504"
        SQLSTR &= ",tb1.J204005 As tb1_J204005"
        SQLSTR &= ",tb1.J204105 As tb1_J204105"
        SQLSTR &= ",tb1.J204405 As tb1_J204405"
        SQLSTR &= ",tb1.J204505 As tb1_J204505"
        SQLSTR &= ",tb1.J204006 As tb1_J204006"
        SQLSTR &= ",tb1.J204106 As tb1_J204106"
        SQLSTR &= ",tb1.J204406 As tb1_J204406"
        SQLSTR &= ",tb1.J204506 As tb1_J204506"
        SQLSTR &= ",tb1.J204007 As tb1_J204007"
        SQLSTR &= ",tb1.J204107 As tb1_J204107"
        SQLSTR &= ",tb1.J204407 As tb1_J204407"
        SQLSTR &= ",tb1.J204507 As tb1_J204507"
        SQLSTR &= ",tb1.J2201 As tb1_J2201"
        SQLSTR &= ",tb1.J2205 As tb1_J2205"
        SQLSTR &= ",tb1.J2211 As tb1_J2211"
        SQLSTR &= ",tb1.J2215 As tb1_J2215"
        SQLSTR &= ",tb2.J3021 As tb2_J3021"
        SQLSTR &= ",tb2.J3031 As tb2_J3031"
        ' tb2 uses the same seven-group layout as tb1, shifted to J30: J304401 is written under
        ' "J3044" and J304507 under "J3105".
        SQLSTR &= ",tb2.J304001 As tb2_J304001"
        SQLSTR &= ",tb2.J304101 As tb2_J304101"
        SQLSTR &= ",tb2.J304401 As tb2_J304401"
        SQLSTR &= ",tb2.J304501 As tb2_J304501"
        SQLSTR &= ",tb2.J304002 As tb2_J304002"
        SQLSTR &= ",tb2.J304102 As tb2_J304102"
        SQLSTR &= ",tb2.J304402 As tb2_J304402"
        SQLSTR &= ",tb2.J304502 As tb2_J304502"
        SQLSTR &= ",tb2.J304003 As tb2_J304003"
        SQLSTR &= ",tb2.J304103 As tb2_J304103"
        SQLSTR &= ",tb2.J304403 As tb2_J304403"
        SQLSTR &= ",tb2.J304503 As tb2_J304503"
        SQLSTR &= ",tb2.J304004 As tb2_J304004"
        SQLSTR &= ",tb2.J304104 As tb2_J304104"
        SQLSTR &= ",tb2.J304404 As tb2_J304404"
        SQLSTR &= ",tb2.J304504 As tb2_J304504"
        SQLSTR &= ",tb2.J304005 As tb2_J304005"
        SQLSTR &= ",tb2.J304105 As tb2_J304105"
        SQLSTR &= ",tb2.J304405 As tb2_J304405"
        SQLSTR &= ",tb2.J304505 As tb2_J304505"
        SQLSTR &= ",tb2.J304006 As tb2_J304006"
        SQLSTR &= ",tb2.J304106 As tb2_J304106"
        SQLSTR &= ",tb2.J304406 As tb2_J304406"
        SQLSTR &= ",tb2.J304506 As tb2_J304506"
        SQLSTR &= ",tb2.J304007 As tb2_J304007"
        SQLSTR &= ",tb2.J304107 As tb2_J304107"
        SQLSTR &= ",tb2.J304407 As tb2_J304407"
        SQLSTR &= ",tb2.J304507 As tb2_J304507"
        SQLSTR &= ",tb2.J3201 As tb2_J3201"
        SQLSTR &= ",tb2.J3205 As tb2_J3205"
        SQLSTR &= ",tb2.J3211 As tb2_J3211"
        SQLSTR &= ",tb2.J3215 As tb2_J3215"
        ' J5211, J5215, J2191, J3191 and J5191 are all read from tb2, even though some of the
        ' names start with J2 or J5.
        SQLSTR &= ",tb2.J5211 As tb2_J5211"
        SQLSTR &= ",tb2.J5215 As tb2_J5215"
        SQLSTR &= ",tb2.J2191 As tb2_J2191"
        SQLSTR &= ",tb2.J3191 As tb2_J3191"
        SQLSTR &= ",tb2.J5191 As tb2_J5191"
        SQLSTR &= " from JISY07021 As tb1 "
        ' Because the join is an inner join on year, prefecture code and insurer number, a tb1 row
        ' with no matching tb2 row is never exported.
        SQLSTR &= " inner join JISY07022 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"

        'SQLに埋め込む値の無害化
        Dim wNum As Long
        ' Doubling single quotes keeps the year inside its quoted SQL literal. For example, a
        ' value containing O'X becomes O''X.
        Dim sqlﾈﾝﾄﾞ As String = Replace(pﾈﾝﾄﾞ, "'", "''")
        ' The caller's text is inserted only if it parses as a Long; otherwise the word NULL is
        ' inserted. tb1.TCD=NULL is never true in SQL, so that query returns nothing and the file
        ' is later deleted. TryParse accepts surrounding spaces, and the original text, not wNum,
        ' is what gets inserted.
        Dim sqlﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = If(Long.TryParse(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, wNum), pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "NULL")
        ' The same rule applies to the insurer number. It only matters in the g選択 = 0 branch,
        ' because the g選択 = 1 branch never compares HCD with this value.
        Dim sqlﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String = If(Long.TryParse(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wNum), pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "NULL")

        ' AND binds tighter than OR, so the filter reads (HCD = given number AND g選択 = 0) OR (SEL
        ' = 1 AND g選択 = 1). With any other g選択 neither branch holds and no rows return. HCD is
        ' further limited to 300 through 887 inclusive, and both tables must have DIV 01.
        SQLSTR &= " where tb1.NENDO='" & sqlﾈﾝﾄﾞ & "' " & _
                                " and " & _
                                " tb1.TCD=" & sqlﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & _
                                " and " & _
                                " (" & _
                                "(tb1.HCD=" & sqlﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " " & _
                                        " and " & _
                                        " " & g選択 & "=0" & _
                                        " or " & _
                                        " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                                            " and " & _
                                            " HCD=tb1.HCD" & _
                                            ")=1 " & _
                                        " and " & _
                                        " " & g選択 & "=1" & _
                                        ")" & _
                                ") and tb1.HCD between 300 and 887 " & _
                                " and " & _
                                " tb1.DIV=01 " & _
                                " and " & _
                                " tb2.DIV=01 "

        ' NENDO is already fixed by the where clause, so the output is effectively ordered by
        ' ascending insurer number.
        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        '該当データ無し
        JY06022CV = False

        ' Code page 932 is Shift_JIS, so the Japanese header text and insurer names are written in
        ' that encoding.
        Dim encSjis As Encoding = Encoding.GetEncoding(932)

        ' The second argument False overwrites any existing file at pPATH. The writer is created
        ' before the Try block, so a bad path throws here without the JY06022CV prefix, and the
        ' Finally cleanup does not run.
        Dim objSw As StreamWriter = New StreamWriter(pPATH, False, encSjis)

        'Open
        bPutFg = True

        ' bPutFg stays True while the writer is open, so Finally closes the writer only on the
        ' error path.
        Try
            'タイトル項目
            Dim titleLine1 As String = ""
            '        
            titleLine1 &= """" & "年度" & """"
            ' """" is a single double-quote character, so every header name is written quoted,
            ' such as "保険者番号".
            titleLine1 &= "," & """" & "保険者番号" & """"
            titleLine1 &= "," & """" & "保険者名" & """"

            ' These two fields keep their table column names unchanged, as J2201 to J2215 do
            ' further down.
            titleLine1 &= "," & """" & "J2021" & """"
            titleLine1 &= "," & """" & "J2031" & """"

            ' These 28 header names must stay in the same order as the 28 per-group appends in the
            ' loop: text, count, ratio, count for groups 01 to 07.
            titleLine1 &= "," & """" & "J2040" & """"
            titleLine1 &= "," & """" & "J2041" & """"
            titleLine1 &= "," & """" & "J2044" & """"
            titleLine1 &= "," & """" & "J2045" & """"
            titleLine1 &= "," & """" & "J2050" & """"
            titleLine1 &= "," & """" & "J2051" & """"
            titleLine1 &= "," & """" & "J2054" & """"
            titleLine1 &= "," & """" & "J2055" & """"
            titleLine1 &= "," & """" & "J2060" & """"
            titleLine1 &= "," & """" & "J2061" & """"
            titleLine1 &= "," & """" & "J2064" & """"
            titleLine1 &= "," & """" & "J2065" & """"
            titleLine1 &= "," & """" & "J2070" & """"
            titleLine1 &= "," & """" & "J2071" & """"
            titleLine1 &= "," & """" & "J2074" & """"
            titleLine1 &= "," & """" & "J2075" & """"
            titleLine1 &= "," & """" & "J2080" & """"
            titleLine1 &= "," & """" & "J2081" & """"
            titleLine1 &= "," & """" & "J2084" & """"
            titleLine1 &= "," & """" & "J2085" & """"
            titleLine1 &= "," & """" & "J2090" & """"
            titleLine1 &= "," & """" & "J2091" & """"
            titleLine1 &= "," & """" & "J2094" & """"
            titleLine1 &= "," & """" & "J2095" & """"
            titleLine1 &= "," & """" & "J2100" & """"
            titleLine1 &= "," & """" & "J2101" & """"
            titleLine1 &= "," & """" & "J2104" & """"
            titleLine1 &= "," & """" & "J2105" & """"
            titleLine1 &= "," & """" & "J2201" & """"
            titleLine1 &= "," & """" & "J2205" & """"
            titleLine1 &= "," & """" & "J2211" & """"
            titleLine1 &= "," & """" & "J2215" & """"

            ' The tb2 block repeats the tb1 layout. Together with the 3 leading fields and the 5
            ' trailing ones, the header has 76 fields, matching the 76 values built for each row.
            titleLine1 &= "," & """" & "J3021" & """"
            titleLine1 &= "," & """" & "J3031" & """"
            titleLine1 &= "," & """" & "J3040" & """"
            titleLine1 &= "," & """" & "J3041" & """"
            titleLine1 &= "," & """" & "J3044" & """"
            titleLine1 &= "," & """" & "J3045" & """"
            titleLine1 &= "," & """" & "J3050" & """"
            titleLine1 &= "," & """" & "J3051" & """"
            titleLine1 &= "," & """" & "J3054" & """"
            titleLine1 &= "," & """" & "J3055" & """"
            titleLine1 &= "," & """" & "J3060" & """"
            titleLine1 &= "," & """" & "J3061" & """"
            titleLine1 &= "," & """" & "J3064" & """"
            titleLine1 &= "," & """" & "J3065" & """"
            titleLine1 &= "," & """" & "J3070" & """"
            titleLine1 &= "," & """" & "J3071" & """"
            titleLine1 &= "," & """" & "J3074" & """"
            titleLine1 &= "," & """" & "J3075" & """"
            titleLine1 &= "," & """" & "J3080" & """"
            titleLine1 &= "," & """" & "J3081" & """"
            titleLine1 &= "," & """" & "J3084" & """"
            titleLine1 &= "," & """" & "J3085" & """"
            titleLine1 &= "," & """" & "J3090" & """"
            titleLine1 &= "," & """" & "J3091" & """"
            titleLine1 &= "," & """" & "J3094" & """"
            titleLine1 &= "," & """" & "J3095" & """"
            titleLine1 &= "," & """" & "J3100" & """"
            titleLine1 &= "," & """" & "J3101" & """"
            titleLine1 &= "," & """" & "J3104" & """"
            titleLine1 &= "," & """" & "J3105" & """"
            titleLine1 &= "," & """" & "J3201" & """"
            titleLine1 &= "," & """" & "J3205" & """"
            titleLine1 &= "," & """" & "J3211" & """"
            titleLine1 &= "," & """" & "J3215" & """"
            titleLine1 &= "," & """" & "J5211" & """"
            titleLine1 &= "," & """" & "J5215" & """"
            titleLine1 &= "," & """" & "J2191" & """"
            titleLine1 &= "," & """" & "J3191" & """"
            titleLine1 &= "," & """" & "J5191" & """"


            ' The header is written before the query runs, so even an empty result produces a file
            ' for a moment, until the Finally check removes it.
            objSw.WriteLine(titleLine1)

            '**** ﾃﾞ-ﾀﾍｯﾀﾞ-部 *******************************************
            '*********************************************************
            HIHO_DR = DBJ.ExecuteSql2(SQLSTR, -1) '帳票データ(HIHO_DR)の読込

            ' With no rows the loop is skipped, jisCount stays 0, and the header-only file is
            ' deleted in Finally.
            If HIHO_DR.HasRows Then
                ' For each row, the year goes through GetWareki2 and the insurer number is padded
                ' with "000" (the 300–887 filter makes it three digits anyway). The name is looked
                ' up with Refer and quoted with inner quotes doubled, or left as an empty unquoted
                ' field when the lookup returns "". Each text column J20x0/J30x0 follows the same
                ' quote-or-empty rule. Each ratio column is cut to four decimals: 12.34567 × 10000
                ' = 123456.7, Fix gives 123456, and dividing by 10000 prints "12.3456". A ratio of
                ' -0.00009 prints "0.0000" because Fix truncates toward zero. A non-numeric ratio
                ' makes Decimal.Parse throw.
                While HIHO_DR.Read
                    'レコードがある場合

                    line = ""

                    'データ設定部
                    '　年度
                    line &= """" & GetWareki2(CStr(HIHO_DR("tb1_NENDO")), "ggJJ年度") & """"

                    '　保険者番号
                    line &= "," & (Val(HIHO_DR("tb1_HCD"))).ToString("000")

                    '   保険者名
                    line &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & HIHO_DR("tb1_TCD") & " AND " & "HCD" & "=" & HIHO_DR("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & HIHO_DR("tb1_TCD") & " AND " & "HCD" & "=" & HIHO_DR("tb1_HCD")), """", """""") & """", "")

                    'J2021
                    line &= "," & HIHO_DR("tb1_J2021")
                    'J2031
                    line &= "," & HIHO_DR("tb1_J2031")

                    'J2040
                    line &= "," & If(HIHO_DR("tb1_J204001") <> "", """" & Replace(HIHO_DR("tb1_J204001"), """", """""") & """", "")
                    'J2041
                    line &= "," & HIHO_DR("tb1_J204101")
                    'J2044
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    'J2045
                    line &= "," & HIHO_DR("tb1_J204501")
                    'J2050
                    line &= "," & If(HIHO_DR("tb1_J204002") <> "", """" & Replace(HIHO_DR("tb1_J204002"), """", """""") & """", "")
                    'J2051
                    line &= "," & HIHO_DR("tb1_J204102")
                    'J2054
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    'J2055
                    line &= "," & HIHO_DR("tb1_J204502")
                    'J2060
                    line &= "," & If(HIHO_DR("tb1_J204003") <> "", """" & Replace(HIHO_DR("tb1_J204003"), """", """""") & """", "")
                    'J2061
                    line &= "," & HIHO_DR("tb1_J204103")
                    'J2064
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    'J2065
                    line &= "," & HIHO_DR("tb1_J204503")
                    'J2070
                    line &= "," & If(HIHO_DR("tb1_J204004") <> "", """" & Replace(HIHO_DR("tb1_J204004"), """", """""") & """", "")
                    'J2071
                    line &= "," & HIHO_DR("tb1_J204104")
                    'J2074
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    'J2075
                    line &= "," & HIHO_DR("tb1_J204504")
                    'J2080
                    line &= "," & If(HIHO_DR("tb1_J204005") <> "", """" & Replace(HIHO_DR("tb1_J204005"), """", """""") & """", "")
                    'J2081
                    line &= "," & HIHO_DR("tb1_J204105")
                    'J2084
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    'J2085
                    line &= "," & HIHO_DR("tb1_J204505")
                    'J2090
                    line &= "," & If(HIHO_DR("tb1_J204006") <> "", """" & Replace(HIHO_DR("tb1_J204006"), """", """""") & """", "")
                    'J2091
                    line &= "," & HIHO_DR("tb1_J204106")
                    'J2094
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    'J2095
                    line &= "," & HIHO_DR("tb1_J204506")
                    'J2100
                    line &= "," & If(HIHO_DR("tb1_J204007") <> "", """" & Replace(HIHO_DR("tb1_J204007"), """", """""") & """", "")
                    'J2101
                    line &= "," & HIHO_DR("tb1_J204107")
                    'J2104
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    'J2105
                    line &= "," & HIHO_DR("tb1_J204507")

                    'J2201
                    line &= "," & HIHO_DR("tb1_J2201")
                    'J2205
                    line &= "," & HIHO_DR("tb1_J2205")
                    'J2211
                    line &= "," & HIHO_DR("tb1_J2211")
                    'J2215
                    line &= "," & HIHO_DR("tb1_J2215")

                    'J3021
                    line &= "," & HIHO_DR("tb2_J3021")
                    'J3031
                    line &= "," & HIHO_DR("tb2_J3031")

                    'J3040
                    line &= "," & If(HIHO_DR("tb2_J304001") <> "", """" & Replace(HIHO_DR("tb2_J304001"), """", """""") & """", "")
                    'J3041
                    line &= "," & HIHO_DR("tb2_J304101")
                    'J3044
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    'J3045
                    line &= "," & HIHO_DR("tb2_J304501")
                    'J3050
                    line &= "," & If(HIHO_DR("tb2_J304002") <> "", """" & Replace(HIHO_DR("tb2_J304002"), """", """""") & """", "")
                    'J3051
                    line &= "," & HIHO_DR("tb2_J304102")
                    'J3054
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    'J3055
                    line &= "," & HIHO_DR("tb2_J304502")
                    'J3060
                    line &= "," & If(HIHO_DR("tb2_J304003") <> "", """" & Replace(HIHO_DR("tb2_J304003"), """", """""") & """", "")
                    'J3061
                    line &= "," & HIHO_DR("tb2_J304103")
                    'J3064
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    'J3065
                    line &= "," & HIHO_DR("tb2_J304503")
                    'J3070
                    line &= "," & If(HIHO_DR("tb2_J304004") <> "", """" & Replace(HIHO_DR("tb2_J304004"), """", """""") & """", "")
                    'J3071
                    line &= "," & HIHO_DR("tb2_J304104")
                    'J3074
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    'J3075
                    line &= "," & HIHO_DR("tb2_J304504")
                    'J3080
                    line &= "," & If(HIHO_DR("tb2_J304005") <> "", """" & Replace(HIHO_DR("tb2_J304005"), """", """""") & """", "")
                    'J3081
                    line &= "," & HIHO_DR("tb2_J304105")
                    'J3084
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    'J3085
                    line &= "," & HIHO_DR("tb2_J304505")
                    'J3090
                    line &= "," & If(HIHO_DR("tb2_J304006") <> "", """" & Replace(HIHO_DR("tb2_J304006"), """", """""") & """", "")
                    'J3091
                    line &= "," & HIHO_DR("tb2_J304106")
                    'J3094
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    'J3095
                    line &= "," & HIHO_DR("tb2_J304506")
                    'J3100
                    line &= "," & If(HIHO_DR("tb2_J304007") <> "", """" & Replace(HIHO_DR("tb2_J304007"), """", """""") & """", "")
                    'J3101
                    line &= "," & HIHO_DR("tb2_J304107")
                    'J3104
                    line &= "," & (Fix(Decimal.Parse(HIHO_DR("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    'J3105
                    line &= "," & HIHO_DR("tb2_J304507")
                    'J3201
                    line &= "," & HIHO_DR("tb2_J3201")
                    'J3205
                    line &= "," & HIHO_DR("tb2_J3205")
                    'J3211
                    line &= "," & HIHO_DR("tb2_J3211")
                    'J3215
                    line &= "," & HIHO_DR("tb2_J3215")

                    'J5211
                    line &= "," & HIHO_DR("tb2_J5211")
                    'J5215
                    line &= "," & HIHO_DR("tb2_J5215")
                    '
                    'J2191
                    line &= "," & HIHO_DR("tb2_J2191")
                    'J3191
                    line &= "," & HIHO_DR("tb2_J3191")
                    'J5191
                    line &= "," & HIHO_DR("tb2_J5191")

                    ' The completed line is passed through CNM_CUT, and that result is what gets
                    ' written. The counter is raised only after the write succeeds.
                    objSw.WriteLine(CNM_CUT(line))

                    '
                    jisCount += 1

                End While
                '
            End If
            '終了
            objSw.Close()
            ' Clearing the flag after the normal Close stops the Finally block from closing the
            ' writer a second time.
            bPutFg = False
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. The Finally block still runs before the exception leaves the
            ' method.
            Throw New Exception("JY06022CV " & ex.Message, ex)
        Finally
            ' On the error path the writer is closed here, before the file-exists check below
            ' tries to delete the file.
            If bPutFg = True Then
                objSw.Close()
            End If

            ' Zero written rows means only the header was written, so the file is removed. A
            ' failure after some rows were written leaves jisCount above zero, and that partial
            ' file is kept.
            If jisCount = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' The Else branch also runs when jisCount is 0 but the file no longer exists; it
                ' then adds 0 to JISCNT.
                JISCNT += jisCount
            End If


            ' The reader is Nothing when the exception happened before ExecuteSql2 returned, so it
            ' is disposed only if it was obtained.
            If HIHO_DR IsNot Nothing Then
                HIHO_DR.Dispose()
            End If

        End Try

        ' True is returned whenever no exception escapes, including when no rows matched and the
        ' file was deleted. The earlier False assignment is always overwritten here, so a caller
        ' learns whether anything was exported from JISCNT or from the file's existence, not from
        ' this value.
        JY06022CV = True
    End Function

#End Region

End Class
