' Exports a registration-rate list for one fiscal year and prefecture from table JISY07011 to a
' Shift_JIS CSV file, for either a single insurer or every insurer flagged in the insurer master.
' The single method builds the query, writes a fixed header row, and then writes one line per
' returned row. The data rows follow the header's column order, in nine repeated eight-field
' groups plus six trailing fields. The Finally block closes the file and deletes it when no data
' rows were written. Otherwise it adds the row count to the shared counter JISCNT, so callers can
' total output across several exports.
Imports System.Data.Odbc
Imports System.Data.OleDb

Partial Public Class FPDCLASSjcsv

    '保険者マスタ
    '出力件数

    'JY060113 登録率一覧 --保険者(指標あり)- 
    '引数:(g選択:抽出範囲選択(0:保険者　1:都道府県),pPATH:保存ファイルパス,pﾈﾝﾄﾞ:年度,pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ:都道府県,pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ:保健者番号)
    Public Overloads Function JY060113ZCV(ByVal g選択 As Integer,
                                        ByVal pPATH As String,
                                        ByVal pﾈﾝﾄﾞ As String,
                                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                        ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever produced a reader
        ' that needs disposing.
        Dim R As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim OBJWRT As String = ""
        ' True while the StreamWriter is open and not yet closed on the normal path, so the
        ' Finally block closes it only after a failure.
        Dim flgOPEN As Boolean = False
        ' Number of data rows written. It decides whether the file is deleted or counted into
        ' JISCNT.
        Dim i_cnt As Integer = 0

        ' The select list aliases every column with a tb1_ prefix, and the row writer reads the
        ' columns back by those aliases.
        strSQL = "SELECT "
        strSQL += " tb1.TCD As tb1_TCD"                'ＪＩＳコード
        strSQL += ",tb1.NENDO As tb1_NENDO"            '年度
        strSQL += ",tb1.HCD As tb1_HCD"                '保健者コード
        ' Columns come in nine groups with suffixes 01 to 09. Each group reads the J2040, J2044,
        ' J2041, J2045, J2341, J2345, J2641 and J2645 families in the same order that the row
        ' writer consumes them.
        strSQL += ",tb1.J204001 As tb1_J204001"       '年次
        strSQL += ",tb1.J204401 As tb1_J204401"       '年次
        strSQL += ",tb1.J204101 As tb1_J204101"       '年次
        strSQL += ",tb1.J204501 As tb1_J204501"       '年次
        strSQL += ",tb1.J234101 As tb1_J234101"       '年次
        strSQL += ",tb1.J234501 As tb1_J234501"       '年次
        strSQL += ",tb1.J264101 As tb1_J264101"       '年次
        strSQL += ",tb1.J264501 As tb1_J264501"       '年次
        strSQL += ",tb1.J204002 As tb1_J204002"       '年次
        strSQL += ",tb1.J204402 As tb1_J204402"       '年次
        strSQL += ",tb1.J204102 As tb1_J204102"       '年次
        strSQL += ",tb1.J204502 As tb1_J204502"       '年次
        strSQL += ",tb1.J234102 As tb1_J234102"       '年次
        strSQL += ",tb1.J234502 As tb1_J234502"       '年次
        strSQL += ",tb1.J264102 As tb1_J264102"       '年次
        strSQL += ",tb1.J264502 As tb1_J264502"       '年次
        strSQL += ",tb1.J204003 As tb1_J204003"       '年次
        strSQL += ",tb1.J204403 As tb1_J204403"       '年次
        strSQL += ",tb1.J204103 As tb1_J204103"       '年次
        strSQL += ",tb1.J204503 As tb1_J204503"       '年次
        strSQL += ",tb1.J234103 As tb1_J234103"       '年次
        strSQL += ",tb1.J234503 As tb1_J234503"       '年次
        strSQL += ",tb1.J264103 As tb1_J264103"       '年次
        strSQL += ",tb1.J264503 As tb1_J264503"       '年次
        strSQL += ",tb1.J204004 As tb1_J204004"       '年次
        strSQL += ",tb1.J204404 As tb1_J204404"       '年次
        strSQL += ",tb1.J204104 As tb1_J204104"       '年次
        strSQL += ",tb1.J204504 As tb1_J204504"       '年次
        strSQL += ",tb1.J234104 As tb1_J234104"       '年次
        strSQL += ",tb1.J234504 As tb1_J234504"       '年次
        strSQL += ",tb1.J264104 As tb1_J264104"       '年次
        strSQL += ",tb1.J264504 As tb1_J264504"       '年次
        strSQL += ",tb1.J204005 As tb1_J204005"       '年次
        strSQL += ",tb1.J204405 As tb1_J204405"       '年次
        strSQL += ",tb1.J204105 As tb1_J204105"       '年次
        strSQL += ",tb1.J204505 As tb1_J204505"       '年次
        strSQL += ",tb1.J234105 As tb1_J234105"       '年次
        strSQL += ",tb1.J234505 As tb1_J234505"       '年次
        strSQL += ",tb1.J264105 As tb1_J264105"       '年次
        strSQL += ",tb1.J264505 As tb1_J264505"       '年次
        strSQL += ",tb1.J204006 As tb1_J204006"       '年次
        strSQL += ",tb1.J204406 As tb1_J204406"       '年次
        strSQL += ",tb1.J204106 As tb1_J204106"       '年次
        strSQL += ",tb1.J204506 As tb1_J204506"       '年次
        strSQL += ",tb1.J234106 As tb1_J234106"       '年次
        strSQL += ",tb1.J234506 As tb1_J234506"       '年次
        strSQL += ",tb1.J264106 As tb1_J264106"       '年次
        strSQL += ",tb1.J264506 As tb1_J264506"       '年次
        strSQL += ",tb1.J204007 As tb1_J204007"       '年次
        strSQL += ",tb1.J204407 As tb1_J204407"       '年次
        strSQL += ",tb1.J204107 As tb1_J204107"       '年次
        strSQL += ",tb1.J204507 As tb1_J204507"       '年次
        strSQL += ",tb1.J234107 As tb1_J234107"       '年次
        strSQL += ",tb1.J234507 As tb1_J234507"       '年次
        strSQL += ",tb1.J264107 As tb1_J264107"       '年次
        strSQL += ",tb1.J264507 As tb1_J264507"       '年次
        strSQL += ",tb1.J204008 As tb1_J204008"       '年次
        strSQL += ",tb1.J204408 As tb1_J204408"       '年次
        strSQL += ",tb1.J204108 As tb1_J204108"       '年次
        strSQL += ",tb1.J204508 As tb1_J204508"       '年次
        strSQL += ",tb1.J234108 As tb1_J234108"       '年次
        strSQL += ",tb1.J234508 As tb1_J234508"       '年次
        strSQL += ",tb1.J264108 As tb1_J264108"       '年次
        strSQL += ",tb1.J264508 As tb1_J264508"       '年次
        strSQL += ",tb1.J204009 As tb1_J204009"       '年次
        strSQL += ",tb1.J204409 As tb1_J204409"       '年次
        strSQL += ",tb1.J204109 As tb1_J204109"       '年次
        strSQL += ",tb1.J204509 As tb1_J204509"       '年次
        strSQL += ",tb1.J234109 As tb1_J234109"       '年次
        strSQL += ",tb1.J234509 As tb1_J234509"       '年次
        strSQL += ",tb1.J264109 As tb1_J264109"       '年次
        strSQL += ",tb1.J264509 As tb1_J264509"       '年次
        ' Six standalone columns, copied unchanged to the end of each row.
        strSQL += ",tb1.J2201 As tb1_J2201"       '年次
        strSQL += ",tb1.J2205 As tb1_J2205"       '年次
        strSQL += ",tb1.J2501 As tb1_J2501"       '年次
        strSQL += ",tb1.J2505 As tb1_J2505"       '年次
        strSQL += ",tb1.J2801 As tb1_J2801"       '年次
        strSQL += ",tb1.J2805 As tb1_J2805"       '年次
        ' The filter appended next matches the year as a quote-escaped string and the prefecture
        ' as a number. g選択 is inlined as a literal, so 0 keeps only HCD = Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), and 1
        ' keeps insurers whose master row has SEL = 1. Because AND binds tighter than OR, both
        ' branches are further limited to HCD 300 to 887 and DIV 10. Rows are sorted by year, then
        ' insurer code.
        strSQL += " from JISY07011 As tb1 "
        '入力条件
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                  " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                  " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                  " and  " & g選択 & "=0 or " & _
                  " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                  " and  HCD=tb1.HCD)=1 " & _
                  " and  " & g選択 & "=1)) " & _
                  " and tb1.HCD between 300 and 887 " & _
                  " and  tb1.DIV=10 "
        '表示順
        strSQL += " ORDER BY " & _
                  "tb1.NENDO ASC , " & _
                  "tb1.HCD ASC "

        ' Set to True only at the end, after the Finally block has run without an exception.
        JY060113ZCV = False

        Dim SENC As System.Text.Encoding
        ' Code page 932 is Shift_JIS, so the Japanese header text and names are written in that
        ' encoding.
        SENC = System.Text.Encoding.GetEncoding(932)
        ' False overwrites any existing file at pPATH. The writer is opened outside the Try, so an
        ' open failure propagates without the method-name prefix, and no cleanup runs.
        Dim objFile As New System.IO.StreamWriter(pPATH, False, SENC)

        flgOPEN = True

        Try
            ' The header has 81 quoted labels: year, insurer number and name, then 9 groups of 8,
            ' then 6 trailing labels. Data rows must keep exactly this order and count.
            OBJWRT = ""
            OBJWRT = OBJWRT & """年度"""               '年度
            OBJWRT = OBJWRT & ",""保険者番号"""           '保険者ＣＤ
            OBJWRT = OBJWRT & ",""保険者名"""           '保険者名
            ' Eight labels per group, nine groups. Each group lines up with one 01 to 09 suffix
            ' block of the select list.
            OBJWRT = OBJWRT & ",""J2040"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2044"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2041"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2045"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2341"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2345"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2641"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2645"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2050"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2054"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2051"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2055"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2351"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2355"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2651"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2655"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2060"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2064"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2061"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2065"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2361"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2365"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2661"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2665"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2070"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2074"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2071"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2075"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2371"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2375"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2671"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2675"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2080"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2084"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2081"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2085"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2381"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2385"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2681"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2685"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2090"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2094"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2091"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2095"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2391"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2395"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2691"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2695"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2100"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2104"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2101"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2105"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2401"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2405"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2701"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2705"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2110"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2114"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2111"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2115"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2411"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2415"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2711"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2715"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2120"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2124"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2121"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2125"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2421"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2425"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2721"""         '年次ラベル２　
            OBJWRT = OBJWRT & ",""J2725"""         '年次ラベル２　
            ' Labels for the six trailing columns selected last.
            OBJWRT = OBJWRT & ",""J2201"""   '年次ラベル(未肥満-健診)　
            OBJWRT = OBJWRT & ",""J2205"""     '年次ラベル(未肥満-人数)　
            OBJWRT = OBJWRT & ",""J2501"""   '年次ラベル(未肥満-健診)　
            OBJWRT = OBJWRT & ",""J2505"""     '年次ラベル(未肥満-人数)　
            OBJWRT = OBJWRT & ",""J2801"""   '年次ラベル(未肥満-健診)　
            OBJWRT = OBJWRT & ",""J2805"""     '年次ラベル(未肥満-人数)　

            ' The header line is written as is, while each data line goes through CNM_CUT first.
            objFile.WriteLine(OBJWRT)

            ' The header is already on disk before the query runs, so an empty result leaves a
            ' header-only file for the Finally block to remove.
            R = Me.DBJ.ExecuteSql2(strSQL, -1)
            If R.HasRows Then
                While R.Read
                    ' Each row is built from scratch into the same string.
                    OBJWRT = ""

                    ' The fiscal year is converted by GetWareki2 with the format ggJJ年度 and
                    ' wrapped in quotes.
                    OBJWRT = OBJWRT & """" & GetWareki2(R("tb1_NENDO"), "ggJJ年度") & """"   '年度
                    ' Val then "000" zero-pads the insurer code, so an HCD of 45 is written as
                    ' 045.
                    OBJWRT = OBJWRT & "," & Val(R("tb1_HCD")).ToString("000")      '保険者ｺｰﾄﾞ
                    ' The name is looked up through Refer on 保険者マスタ column HNM by TCD and HCD,
                    ' once to test for empty and once for the value. A non-empty name has its
                    ' quotes doubled and is quoted; an empty name leaves the field empty and
                    ' unquoted.
                    OBJWRT = OBJWRT & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & R("tb1_TCD") & " AND " & "HCD" & "=" & R("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & R("tb1_TCD") & " AND " & "HCD" & "=" & R("tb1_HCD")), """", """""") & """", "")      '保険者名

                    ' The group label is CSV-quoted with embedded quotes doubled, so A"B becomes
                    ' "A""B". An empty label yields an empty field.
                    OBJWRT = OBJWRT & "," & If(R("tb1_J204001") <> "", """" & Replace(R("tb1_J204001"), """", """""") & """", "")       '年次ラベル
                    ' The value is truncated, not rounded, to four decimals: 12.345678 becomes
                    ' 123456.78, Fix gives 123456, divided back gives 12.3456. Fix goes toward
                    ' zero, so -1.23456 gives -1.2345. A value Decimal.Parse cannot read raises an
                    ' exception that ends the export.
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204401")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    ' The remaining six fields of the group are appended raw, with no quoting or
                    ' formatting.
                    OBJWRT = OBJWRT & "," & R("tb1_J204101")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204501")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234101")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234501")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264101")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264501")        '順位総数

                    ' Groups 02 through 09 repeat the same eight-field pattern. A change to one
                    ' group must be made to all nine and kept in step with the header.
                    OBJWRT = OBJWRT & "," & If(R("tb1_J204002") <> "", """" & Replace(R("tb1_J204002"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204402")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204102")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204502")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234102")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234502")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264102")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264502")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204003") <> "", """" & Replace(R("tb1_J204003"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204403")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204103")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204503")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234103")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234503")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264103")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264503")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204004") <> "", """" & Replace(R("tb1_J204004"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204404")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204104")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204504")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234104")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234504")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264104")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264504")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204005") <> "", """" & Replace(R("tb1_J204005"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204405")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204105")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204505")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234105")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234505")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264105")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264505")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204006") <> "", """" & Replace(R("tb1_J204006"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204406")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204106")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204506")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234106")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234506")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264106")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264506")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204007") <> "", """" & Replace(R("tb1_J204007"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204407")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204107")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204507")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234107")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234507")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264107")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264507")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204008") <> "", """" & Replace(R("tb1_J204008"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204408")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204108")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204508")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234108")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234508")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264108")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264508")        '順位総数

                    OBJWRT = OBJWRT & "," & If(R("tb1_J204009") <> "", """" & Replace(R("tb1_J204009"), """", """""") & """", "")       '年次ラベル
                    OBJWRT = OBJWRT & "," & (Fix(Decimal.Parse(R("tb1_J204409")) * 10000) / 10000).ToString("0.0000")     '年次データ
                    OBJWRT = OBJWRT & "," & R("tb1_J204109")     '年次順位
                    OBJWRT = OBJWRT & "," & R("tb1_J204509")   '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234109")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J234509")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264109")        '順位総数
                    OBJWRT = OBJWRT & "," & R("tb1_J264509")        '順位総数

                    ' The six trailing columns are appended raw, matching the last six header
                    ' labels.
                    OBJWRT = OBJWRT & "," & R("tb1_J2201")   '年次ラベル(未肥満-健診)　
                    OBJWRT = OBJWRT & "," & R("tb1_J2205")     '年次ラベル(未肥満-人数)　
                    OBJWRT = OBJWRT & "," & R("tb1_J2501")   '年次ラベル(未肥満-健診)　
                    OBJWRT = OBJWRT & "," & R("tb1_J2505")     '年次ラベル(未肥満-人数)　
                    OBJWRT = OBJWRT & "," & R("tb1_J2801")   '年次ラベル(未肥満-健診)　
                    OBJWRT = OBJWRT & "," & R("tb1_J2805")     '年次ラベル(未肥満-人数)　
                    ' Only data rows pass through CNM_CUT before being written.
                    objFile.WriteLine(CNM_CUT(OBJWRT))

                    ' Counted only after the line is written, so a failure mid-row does not count
                    ' that row.
                    i_cnt = i_cnt + 1
                End While
            End If

            ' On the normal path the file is closed here, and the flag is cleared so the Finally
            ' block does not close it again.
            objFile.Close()
            flgOPEN = False

        Catch ex As Exception
            ' Rethrows with the method name prefixed and keeps the original exception as the inner
            ' exception. The Finally block still runs before the exception leaves.
            Throw New Exception("JY060113ZCV " & ex.Message, ex)
        Finally
            ' Reached with the flag still set only when something threw after the file was opened.
            If flgOPEN = True Then
                objFile.Close()
            End If
            ' With zero data rows the header-only file is removed, and the method still returns
            ' True. With one or more rows, including rows written before an exception, the file
            ' stays and the count is added to JISCNT.
            If i_cnt = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls on this instance, so it totals every export that
                ' produced rows.
                JISCNT = JISCNT + i_cnt
            End If

            ' The reader is disposed whether or not the loop finished. It stays Nothing if the
            ' failure happened before the query ran.
            If Not R Is Nothing Then
                R.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, including the case where the file was deleted
        ' for having no rows.
        JY060113ZCV = True

        Exit Function

    End Function

End Class
