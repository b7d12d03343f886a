' Loads fixed-width records of one record type from a code page 932 text file into the shared
' two-dimensional string table JISYFDW2, then turns the loaded rows of form Y07016F into rows of
' table JISY08F12B. DJIY07F15 fills or extends JISYFDW2 with one row per matching line, and
' DJIY07016F15 reads it, so the table must be loaded first or DJIY07016F15 returns False without
' writing anything. For each type 01 row in the year range, DJIY07016F15 fetches four related
' record types for the same year, prefecture and insurer through ワーク参照1. It writes them as one
' record, updating by CHKKEY first and inserting only when no row was updated. JISYFDW2 keeps
' columns in the first dimension and rows in the second because ReDim Preserve can only grow the
' last dimension, and that is how DJIY07F15 appends rows from further files.
Partial Public Class FPDCLASSjH30

    '2017-06-01
    '2017-06-05
    ''' <summary>
    ''' For each type 01 row of form Y07016F whose year lies in the given range, collects that
    ''' insurer's type 03, 06, 09 and 12 amounts. It then writes one JISY08F12B row keyed by CHKKEY.
    ''' JISYFDW2 is indexed as (column, row).
    ''' </summary>
    Public Function DJIY07016F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False until the whole loop has run. A missing table gives False, but
        ' any exception is rethrown instead of being returned as False.
        DJIY07016F15 = False
        Try
            ' JISYFDW2 is filled by DJIY07F15, and when it has never been loaded there is nothing
            ' to convert, so no database call is made.
            If JISYFDW2 Is Nothing = True Then
                DJIY07016F15 = False
                Exit Function
            End If
            Dim sQUERY As String = ""
            ' Rows are walked along the second dimension, so GetLength(1) is the row count,
            ' including rows that earlier DJIY07F15 calls appended.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row with an empty or missing year ends the scan, so rows after such a
                ' gap are never read, even if they hold data.
                If JISYFDW2(0, i) Is Nothing = True OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' Column 0 holds a two-digit year. For example, "18" gives Val 18 + 2000 = 2018
                ' and then "20180101", which is parsed as 2018/01/01 and stored back into the
                ' String, so 年度 ends up as that date in the current culture's text format. Val
                ' turns non-numeric text into 0, which gives the year 2000.
                Dim 年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                年度 = Date.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))
                ' 年度 and both bounds are Strings, so the range test compares text, not dates, and
                ' g開始年度 and g終了年度 must use the same text form that 年度 gets from the Date-to-String
                ' conversion. Only type 01 rows start a record, and the other record types are
                ' pulled in through the lookups below.
                If JISYFDW2(7, i) = "Y07016F" And JISYFDW2(3, i) = "01" And (年度 >= g開始年度 And 年度 <= g終了年度) Then
                    Dim gDFKEY As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The last two key digits come from this fixed "00":
                    ' Integer.Parse("00").ToString("00") gives "00", which matches the DIV value
                    ' written below.
                    Dim gSYUBETU As String = "00"
                    ' For example, 2018, "13" and "001" give "20180000001300100". Both the UPDATE
                    ' and the INSERT rely on it to identify one row. The insurer code goes into the
                    ' key as three digits, so "5" and "005" give the same key.
                    Dim gCHKKEY As String = Date.Parse(年度).ToString("yyyy") & "000000" & gDFKEY & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(gSYUBETU).ToString("00")
                    ' The four arrays stay Nothing unless the insurer passes the master check
                    ' below, and they are only read inside that branch.
                    Dim 還付額 As String() = Nothing
                    Dim 除外公費 As String() = Nothing
                    Dim 国出再 As String() = Nothing
                    Dim 県出再 As String() = Nothing
                    ' Only insurers that ワーク有 finds in the insurer master work, with the condition
                    ' SEL=1, get a record. Other insurers are skipped silently and any existing
                    ' JISY08F12B row for them stays as it was. Each of the four lookups that
                    ' follow filters on form Y07016F, one record type (03, 06, 09 or 12) and this
                    ' row's raw NENDO, TCD and HCD from columns 0 to 2, and passes i + 1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        '還付額
                        還付額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=03" &
                                                    " AND NENDO=" & JISYFDW2(0, i) &
                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)
                        '除外公費
                        除外公費 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=06" &
                                                    " AND NENDO=" & JISYFDW2(0, i) &
                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)
                        '国出再
                        国出再 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=09" &
                                                    " AND NENDO=" & JISYFDW2(0, i) &
                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)
                        '県出再
                        県出再 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=12" &
                                                    " AND NENDO=" & JISYFDW2(0, i) &
                                                    " AND TCD=" & JISYFDW2(1, i) &
                                                    " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The fetched arrays are read by position. Indexes 25 to 33 of the type 03
                        ' and 06 results and indexes 9 to 15 of the type 09 and 12 results feed
                        ' the J columns, and each goes through Val, so blank or non-numeric text
                        ' is stored as 0.
                        sQUERY = ""
                        ' UPDATE is tried first, so running the method again for the same year,
                        ' prefecture and insurer overwrites one row instead of adding another. It
                        ' also rewrites the key columns with the values they already hold.
                        sQUERY = sQUERY & "UPDATE JISY08F12B"
                        sQUERY = sQUERY & "   SET "
                        ' NENDO receives the text in 年度, which is 1 January of the year in the
                        ' current culture's Date-to-String form, not the raw two-digit year.
                        sQUERY = sQUERY & "NENDO = '" & 年度 & "'"                                                                                  '施策年度
                        sQUERY = sQUERY & ",TUKI = null"                                                                                            '対象月
                        ' The prefecture number goes into the SQL unquoted and exactly as passed,
                        ' so it must be numeric text for the statement to parse.
                        sQUERY = sQUERY & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                                                       '都道府県番号
                        ' HCD is stored zero-padded to three digits, as the key uses the insurer
                        ' code.
                        sQUERY = sQUERY & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")                                                           '事業主体番号
                        sQUERY = sQUERY & ",DIV = 00"
                        sQUERY = sQUERY & ",CHKKEY = '" & gCHKKEY & "'"
                        ' Column 78 is divided by 100000000 before it is stored; for example,
                        ' Val("250000000") gives 2.5. Every other J value is stored unscaled.
                        sQUERY = sQUERY & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000       '療養給付費負担金概算額（オ）
                        ' 還付額 and 除外公費 use the same index map: 26, 27 and 28 go to x501 to x503,
                        ' 25 to x311, 29 to 31 to x504 to x506, and 32 and 33 to x508 and x509,
                        ' where x is 1 for type 03 and 2 for type 06.
                        sQUERY = sQUERY & ",J1501 = " & Val(還付額(26))                                                                             '（オ）の内，還付充当額(診療報酬還付)（コ）医科
                        sQUERY = sQUERY & ",J1502 = " & Val(還付額(27))                                                                             '（オ）の内，還付充当額(診療報酬還付)（コ）歯科
                        sQUERY = sQUERY & ",J1503 = " & Val(還付額(28))                                                                             '（オ）の内，還付充当額(診療報酬還付)（コ）調剤
                        sQUERY = sQUERY & ",J1311 = " & Val(還付額(25))                                                                             '（オ）の内，還付充当額(高額療養費)（カ）
                        sQUERY = sQUERY & ",J1504 = " & Val(還付額(29))                                                                             '（オ）の内，公費負担者への返納額（シ）医科
                        sQUERY = sQUERY & ",J1505 = " & Val(還付額(30))                                                                             '（オ）の内，公費負担者への返納額（シ）歯科
                        sQUERY = sQUERY & ",J1506 = " & Val(還付額(31))                                                                             '（オ）の内，公費負担者への返納額（シ）調剤
                        sQUERY = sQUERY & ",J1508 = " & Val(還付額(32))                                                                             '（オ）の内，還付充当額(標準負担額還付)（コ）医科
                        sQUERY = sQUERY & ",J1509 = " & Val(還付額(33))                                                                             '（オ）の内，還付充当額(標準負担額還付)（コ）調剤
                        sQUERY = sQUERY & ",J2501 = " & Val(除外公費(26))                                                                           '（オ）の内，還付充当額(診療報酬還付)（コ）医科
                        sQUERY = sQUERY & ",J2502 = " & Val(除外公費(27))                                                                           '（オ）の内，還付充当額(診療報酬還付)（コ）歯科
                        sQUERY = sQUERY & ",J2503 = " & Val(除外公費(28))                                                                           '（オ）の内，還付充当額(診療報酬還付)（コ）調剤
                        sQUERY = sQUERY & ",J2311 = " & Val(除外公費(25))                                                                           '（オ）の内，還付充当額(高額療養費)（カ）
                        sQUERY = sQUERY & ",J2504 = " & Val(除外公費(29))                                                                           '（オ）の内，公費負担者への返納額（シ）医科
                        sQUERY = sQUERY & ",J2505 = " & Val(除外公費(30))                                                                           '（オ）の内，公費負担者への返納額（シ）歯科
                        sQUERY = sQUERY & ",J2506 = " & Val(除外公費(31))                                                                           '（オ）の内，公費負担者への返納額（シ）調剤
                        sQUERY = sQUERY & ",J2508 = " & Val(除外公費(32))                                                                           '（オ）の内，還付充当額(標準負担額還付)（コ）医科
                        sQUERY = sQUERY & ",J2509 = " & Val(除外公費(33))                                                                           '（オ）の内，還付充当額(標準負担額還付)（コ）調剤
                        ' 国出再 and 県出再 share one map: indexes 9 to 13 go to x501 to x505, and 14
                        ' and 15 go to x508 and x509, where x is 3 for type 09 and 4 for type 12.
                        sQUERY = sQUERY & ",J3501 = " & Val(国出再(9))                                                                              '（オ）の内，再保険拠出金(国)（ア）退職医科
                        sQUERY = sQUERY & ",J3502 = " & Val(国出再(10))                                                                             '（オ）の内，再保険拠出金(国)（ソ）退職歯科
                        sQUERY = sQUERY & ",J3503 = " & Val(国出再(11))                                                                             '（オ）の内，再保険拠出金(国)（ア）一般医科
                        sQUERY = sQUERY & ",J3504 = " & Val(国出再(12))                                                                             '（オ）の内，再保険拠出金(国)（ソ）一般歯科
                        sQUERY = sQUERY & ",J3505 = " & Val(国出再(13))                                                                             '（オ）の内，再保険拠出金(国)（タ）一般調剤
                        sQUERY = sQUERY & ",J3508 = " & Val(国出再(14))                                                                             '（オ）の内，再保険拠出金(国)（マ）介護納付金
                        sQUERY = sQUERY & ",J3509 = " & Val(国出再(15))                                                                             '（オ）の内，再保険拠出金(国)（ヤ）後期高齢者
                        sQUERY = sQUERY & ",J4501 = " & Val(県出再(9))                                                                              '（オ）の内，再保険拠出金(県)（ア）退職医科
                        sQUERY = sQUERY & ",J4502 = " & Val(県出再(10))                                                                             '（オ）の内，再保険拠出金(県)（ソ）退職歯科
                        sQUERY = sQUERY & ",J4503 = " & Val(県出再(11))                                                                             '（オ）の内，再保険拠出金(県)（ア）一般医科
                        sQUERY = sQUERY & ",J4504 = " & Val(県出再(12))                                                                             '（オ）の内，再保険拠出金(県)（ソ）一般歯科
                        sQUERY = sQUERY & ",J4505 = " & Val(県出再(13))                                                                             '（オ）の内，再保険拠出金(県)（タ）一般調剤
                        sQUERY = sQUERY & ",J4508 = " & Val(県出再(14))                                                                             '（オ）の内，再保険拠出金(県)（マ）介護納付金
                        sQUERY = sQUERY & ",J4509 = " & Val(県出再(15))                                                                             '（オ）の内，再保険拠出金(県)（ヤ）後期高齢者
                        ' SEL is reset to 0 on every write, whether the row is updated or
                        ' inserted.
                        sQUERY = sQUERY & ",SEL = 0"                                                                                                '除外時
                        ' Date.Today is turned into text with the current culture's format and
                        ' quoted, so the database has to accept that form. The time part is
                        ' midnight.
                        sQUERY = sQUERY & ",CDATE = '" & Date.Today & "'"                                                                           '作成日時
                        sQUERY = sQUERY & " WHERE "
                        ' CHKKEY alone picks the row, so a later JISYFDW2 row that gives the same
                        ' key overwrites what an earlier row wrote in the same run.
                        sQUERY = sQUERY & "CHKKEY = '" & gCHKKEY & "'"
                        ' The result of ExecuteSql5 is treated as the number of updated rows. Zero
                        ' or less means no row has this CHKKEY yet, so an INSERT with the same
                        ' values follows.
                        If CInt(dbj.ExecuteSql5(sQUERY)) <= 0 Then
                            sQUERY = ""
                            ' The column list and the value list below must stay in the same order
                            ' and have the same length. They mirror the SET list above one for
                            ' one, so a column added to one of the three must be added to all of
                            ' them.
                            sQUERY = sQUERY & "Insert Into JISY08F12B"
                            sQUERY = sQUERY & "  ("
                            sQUERY = sQUERY & "NENDO"                                                                                               '施策年度
                            sQUERY = sQUERY & ",TUKI"                                                                                               '対象月
                            sQUERY = sQUERY & ",TCD"                                                                                                '都道府県番号
                            sQUERY = sQUERY & ",HCD"                                                                                                '事業主体番号
                            sQUERY = sQUERY & ",DIV"
                            sQUERY = sQUERY & ",CHKKEY"                                                                                             'ｷｰ
                            sQUERY = sQUERY & ",J0151"                                                                                              '療養給付費負担金概算額（オ）
                            sQUERY = sQUERY & ",J1501"                                                                                              '（オ）の内，還付充当額(診療報酬還付)（コ）医科
                            sQUERY = sQUERY & ",J1502"                                                                                              '（オ）の内，還付充当額(診療報酬還付)（コ）歯科
                            sQUERY = sQUERY & ",J1503"                                                                                              '（オ）の内，還付充当額(診療報酬還付)（コ）調剤
                            sQUERY = sQUERY & ",J1311"                                                                                              '（オ）の内，還付充当額(高額療養費)（カ）
                            sQUERY = sQUERY & ",J1504"                                                                                              '（オ）の内，公費負担者への返納額（シ）医科
                            sQUERY = sQUERY & ",J1505"                                                                                              '（オ）の内，公費負担者への返納額（シ）歯科
                            sQUERY = sQUERY & ",J1506"                                                                                              '（オ）の内，公費負担者への返納額（シ）調剤
                            sQUERY = sQUERY & ",J1508"                                                                                              '（オ）の内，還付充当額(標準負担額還付)（コ）医科
                            sQUERY = sQUERY & ",J1509"                                                                                              '（オ）の内，還付充当額(標準負担額還付)（コ）調剤
                            sQUERY = sQUERY & ",J2501"                                                                                              '（オ）の内，還付充当額(診療報酬還付)（コ）医科
                            sQUERY = sQUERY & ",J2502"                                                                                              '（オ）の内，還付充当額(診療報酬還付)（コ）歯科
                            sQUERY = sQUERY & ",J2503"                                                                                              '（オ）の内，還付充当額(診療報酬還付)（コ）調剤
                            sQUERY = sQUERY & ",J2311"                                                                                              '（オ）の内，還付充当額(高額療養費)（カ）
                            sQUERY = sQUERY & ",J2504"                                                                                              '（オ）の内，公費負担者への返納額（シ）医科
                            sQUERY = sQUERY & ",J2505"                                                                                              '（オ）の内，公費負担者への返納額（シ）歯科
                            sQUERY = sQUERY & ",J2506"                                                                                              '（オ）の内，公費負担者への返納額（シ）調剤
                            sQUERY = sQUERY & ",J2508"                                                                                              '（オ）の内，還付充当額(標準負担額還付)（コ）医科
                            sQUERY = sQUERY & ",J2509"                                                                                              '（オ）の内，還付充当額(標準負担額還付)（コ）調剤
                            sQUERY = sQUERY & ",J3501"                                                                                              '（オ）の内，再保険拠出金(国)（ア）退職医科
                            sQUERY = sQUERY & ",J3502"                                                                                              '（オ）の内，再保険拠出金(国)（ソ）退職歯科
                            sQUERY = sQUERY & ",J3503"                                                                                              '（オ）の内，再保険拠出金(国)（ア）一般医科
                            sQUERY = sQUERY & ",J3504"                                                                                              '（オ）の内，再保険拠出金(国)（ソ）一般歯科
                            sQUERY = sQUERY & ",J3505"                                                                                              '（オ）の内，再保険拠出金(国)（タ）一般調剤
                            sQUERY = sQUERY & ",J3508"                                                                                              '（オ）の内，再保険拠出金(国)（マ）介護納付金
                            sQUERY = sQUERY & ",J3509"                                                                                              '（オ）の内，再保険拠出金(国)（ヤ）後期高齢者
                            sQUERY = sQUERY & ",J4501"                                                                                              '（オ）の内，再保険拠出金(県)（ア）退職医科
                            sQUERY = sQUERY & ",J4502"                                                                                              '（オ）の内，再保険拠出金(県)（ソ）退職歯科
                            sQUERY = sQUERY & ",J4503"                                                                                              '（オ）の内，再保険拠出金(県)（ア）一般医科
                            sQUERY = sQUERY & ",J4504"                                                                                              '（オ）の内，再保険拠出金(県)（ソ）一般歯科
                            sQUERY = sQUERY & ",J4505"                                                                                              '（オ）の内，再保険拠出金(県)（タ）一般調剤
                            sQUERY = sQUERY & ",J4508"                                                                                              '（オ）の内，再保険拠出金(県)（マ）介護納付金
                            sQUERY = sQUERY & ",J4509"                                                                                              '（オ）の内，再保険拠出金(県)（ヤ）後期高齢者
                            sQUERY = sQUERY & ",SEL"
                            sQUERY = sQUERY & ",CDATE"                                                                                              '作成日時
                            sQUERY = sQUERY & ") Values  ("
                            sQUERY = sQUERY & " '" & 年度 & "'"                                                                                     '施策年度
                            sQUERY = sQUERY & ", null"                                                                                              '対象月
                            sQUERY = sQUERY & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                                                                '都道府県番号
                            sQUERY = sQUERY & "," & Val(JISYFDW2(2, i)).ToString("000")                                                             '事業主体番号
                            sQUERY = sQUERY & "," & "00"                                                                                            'DIV
                            sQUERY = sQUERY & ",'" & gCHKKEY & "'"
                            ' This uses the same scaling as the UPDATE, and the two must change
                            ' together, or an inserted row and a later update of it would store
                            ' different values.
                            sQUERY = sQUERY & "," & Val(JISYFDW2(78, i)) / 100000000       '療養給付費負担金概算額（オ）
                            sQUERY = sQUERY & "," & Val(還付額(26))                                                                                 '（オ）の内，還付充当額(診療報酬還付)（コ）医科
                            sQUERY = sQUERY & "," & Val(還付額(27))                                                                                 '（オ）の内，還付充当額(診療報酬還付)（コ）歯科
                            sQUERY = sQUERY & "," & Val(還付額(28))                                                                                 '（オ）の内，還付充当額(診療報酬還付)（コ）調剤
                            sQUERY = sQUERY & "," & Val(還付額(25))                                                                                 '（オ）の内，還付充当額(高額療養費)（カ）
                            sQUERY = sQUERY & "," & Val(還付額(29))                                                                                 '（オ）の内，公費負担者への返納額（シ）医科
                            sQUERY = sQUERY & "," & Val(還付額(30))                                                                                 '（オ）の内，公費負担者への返納額（シ）歯科
                            sQUERY = sQUERY & "," & Val(還付額(31))                                                                                 '（オ）の内，公費負担者への返納額（シ）調剤
                            sQUERY = sQUERY & "," & Val(還付額(32))                                                                                 '（オ）の内，還付充当額(標準負担額還付)（コ）医科
                            sQUERY = sQUERY & "," & Val(還付額(33))                                                                                 '（オ）の内，還付充当額(標準負担額還付)（コ）調剤
                            sQUERY = sQUERY & "," & Val(除外公費(26))                                                                               '（オ）の内，還付充当額(診療報酬還付)（コ）医科
                            sQUERY = sQUERY & "," & Val(除外公費(27))                                                                               '（オ）の内，還付充当額(診療報酬還付)（コ）歯科
                            sQUERY = sQUERY & "," & Val(除外公費(28))                                                                               '（オ）の内，還付充当額(診療報酬還付)（コ）調剤
                            sQUERY = sQUERY & "," & Val(除外公費(25))                                                                               '（オ）の内，還付充当額(高額療養費)（カ）
                            sQUERY = sQUERY & "," & Val(除外公費(29))                                                                               '（オ）の内，公費負担者への返納額（シ）医科
                            sQUERY = sQUERY & "," & Val(除外公費(30))                                                                               '（オ）の内，公費負担者への返納額（シ）歯科
                            sQUERY = sQUERY & "," & Val(除外公費(31))                                                                               '（オ）の内，公費負担者への返納額（シ）調剤
                            sQUERY = sQUERY & "," & Val(除外公費(32))                                                                               '（オ）の内，還付充当額(標準負担額還付)（コ）医科
                            sQUERY = sQUERY & "," & Val(除外公費(33))                                                                               '（オ）の内，還付充当額(標準負担額還付)（コ）調剤
                            sQUERY = sQUERY & "," & Val(国出再(9))                                                                                  '（オ）の内，再保険拠出金(国)（ア）退職医科
                            sQUERY = sQUERY & "," & Val(国出再(10))                                                                                 '（オ）の内，再保険拠出金(国)（ソ）退職歯科
                            sQUERY = sQUERY & "," & Val(国出再(11))                                                                                 '（オ）の内，再保険拠出金(国)（ア）一般医科
                            sQUERY = sQUERY & "," & Val(国出再(12))                                                                                 '（オ）の内，再保険拠出金(国)（ソ）一般歯科
                            sQUERY = sQUERY & "," & Val(国出再(13))                                                                                 '（オ）の内，再保険拠出金(国)（タ）一般調剤
                            sQUERY = sQUERY & "," & Val(国出再(14))                                                                                 '（オ）の内，再保険拠出金(国)（マ）介護納付金
                            sQUERY = sQUERY & "," & Val(国出再(15))                                                                                 '（オ）の内，再保険拠出金(国)（ヤ）後期高齢者
                            sQUERY = sQUERY & "," & Val(県出再(9))                                                                                  '（オ）の内，再保険拠出金(県)（ア）退職医科
                            sQUERY = sQUERY & "," & Val(県出再(10))                                                                                 '（オ）の内，再保険拠出金(県)（ソ）退職歯科
                            sQUERY = sQUERY & "," & Val(県出再(11))                                                                                 '（オ）の内，再保険拠出金(県)（ア）一般医科
                            sQUERY = sQUERY & "," & Val(県出再(12))                                                                                 '（オ）の内，再保険拠出金(県)（ソ）一般歯科
                            sQUERY = sQUERY & "," & Val(県出再(13))                                                                                 '（オ）の内，再保険拠出金(県)（タ）一般調剤
                            sQUERY = sQUERY & "," & Val(県出再(14))                                                                                 '（オ）の内，再保険拠出金(県)（マ）介護納付金
                            sQUERY = sQUERY & "," & Val(県出再(15))                                                                                 '（オ）の内，再保険拠出金(県)（ヤ）後期高齢者
                            ' SEL starts at 0 here, as the UPDATE path also sets it.
                            sQUERY = sQUERY & "," & "0"                                                                                             'SEL
                            sQUERY = sQUERY & ", '" & Date.Today & "'"                                                                              '作成日時
                            sQUERY = sQUERY & ")"
                            If CInt(dbj.ExecuteSql5(sQUERY)) = 0 Then
                            End If
                        End If
                    Else
                        '保険者ﾏｽﾀに該当がなかった場合、何もしない
                    End If
                End If
            Next
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message gets the
            ' method name as a prefix. Rows written before the failure are not undone here.
            Throw New Exception("DJIY07016F15 " & ex.Message, ex)
        End Try
        ' This is reached only when the loop finishes without an exception, including when no row
        ' matched and nothing was written.
        DJIY07016F15 = True
    End Function
    ''' <summary>
    ''' Reads each line of gFILE whose record type (characters 7 and 8) equals pREC and appends it
    ''' as a new row of JISYFDW2, keeping any rows already loaded. It returns False for a missing
    ''' file or any failure, True when no line matches, and otherwise True once rows were added.
    ''' </summary>
    Public Function DJIY07F15(ByVal gFILE As String, ByVal pREC As String) As Boolean
        DJIY07F15 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            '2017-09-08
            If System.IO.File.Exists(gFILE) = False Then
                ' A missing file returns before JISYFDW2 is touched.
                DJIY07F15 = False
                Exit Function
            End If
            Dim CSVbuf As String()
            Dim cbuf As String = ""
            ' The file is decoded with code page 932 (Shift-JIS), so the substrings below count
            ' characters of the decoded text, not bytes of the file.
            Dim utf8WithoutBOM As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim file As New System.IO.StreamReader(gFILE, utf8WithoutBOM)
            Dim stBuffer As String = file.ReadToEnd()
            Dim sTARTY As Integer = 0
            Dim eNDY As Integer = -1
            file.Close()
            ' Only CRLF splits lines. A file with bare LF endings becomes one long line, and only
            ' the record type of its first record is checked.
            CSVbuf = Split(stBuffer, vbCrLf)
            Dim sYOTEI As Integer = 0
            ' This first pass only counts matching lines, so the table can be sized once before it
            ' is filled.
            For i As Integer = 0 To CSVbuf.Length - 1
                If CSVbuf(i) <> "" Then
                    ' A non-empty line shorter than 9 characters throws here. The catch then
                    ' returns False, and because wKEEP is still -2 the table is left alone.
                    If CSVbuf(i).Substring(7, 2) = pREC Then
                        sYOTEI = sYOTEI + 1
                    End If
                End If
            Next
            ' No matching line is not an error: True is returned and JISYFDW2 is not resized.
            If sYOTEI = 0 Then
                DJIY07F15 = True
                Exit Function
            End If
            If JISYFDW2 Is Nothing = True Then
                ' This creates 201 columns (0 to 200) and one row per matching line. Only columns
                ' 0 to 19 are filled from the file.
                ReDim JISYFDW2(200, sYOTEI - 1)
                wKEEP = -1
                sTARTY = 0
            Else
                ' New rows go after the existing ones. For example, with 5 rows loaded and 3
                ' matches, the table grows to rows 0 to 7, the new data lands in rows 5 to 7, and
                ' wKEEP becomes 5.
                sTARTY = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + sYOTEI)
                wKEEP = sTARTY
            End If
            ' Empty lines are skipped, including the one a final CRLF leaves.
            For i As Integer = 0 To CSVbuf.Length - 1
                If CSVbuf(i) = "" Then
                    Continue For
                End If
                cbuf = CSVbuf(i)
                ' This is the same test as in the counting pass, so exactly sYOTEI rows are filled
                ' and eNDY ends at sYOTEI - 1, which never runs past the rows just added.
                If cbuf.Substring(7, 2).Equals(pREC) Then
                    eNDY = eNDY + 1
                    ' Every column of the new row is first set to "", so the columns not cut from
                    ' the line hold empty text rather than Nothing.
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, eNDY + sTARTY) = ""
                    Next
                    ' PadNameField gets the same encoding and runs before any field is cut, so
                    ' every offset below refers to the padded line.
                    cbuf = PadNameField(cbuf, utf8WithoutBOM)
                    ' Columns 0 to 6 have commas, single and double quotes and semicolons removed,
                    ' and trailing spaces trimmed. Columns 0 to 2 later go unquoted into the
                    ' filter strings that DJIY07016F15 passes to ワーク参照1, where such characters
                    ' would end up inside the condition text.
                    JISYFDW2(0, eNDY + sTARTY) = cbuf.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, eNDY + sTARTY) = cbuf.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, eNDY + sTARTY) = cbuf.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Column 3 is the record type just compared with pREC, so every row this call
                    ' adds has column 3 equal to pREC.
                    JISYFDW2(3, eNDY + sTARTY) = cbuf.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, eNDY + sTARTY) = cbuf.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, eNDY + sTARTY) = cbuf.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' PadNameField has padded the name field, so the offsets after it match the
                    ' byte layout.
                    JISYFDW2(6, eNDY + sTARTY) = cbuf.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Columns 8 to 19 are single characters at offsets 100 to 111. They are only
                    ' trimmed, without the character stripping of columns 0 to 6. A padded line
                    ' shorter than 112 characters throws here, and the catch rolls back the whole
                    ' call.
                    JISYFDW2(8, eNDY + sTARTY) = cbuf.Substring(100, 1).TrimEnd
                    JISYFDW2(9, eNDY + sTARTY) = cbuf.Substring(101, 1).TrimEnd
                    JISYFDW2(10, eNDY + sTARTY) = cbuf.Substring(102, 1).TrimEnd
                    JISYFDW2(11, eNDY + sTARTY) = cbuf.Substring(103, 1).TrimEnd
                    JISYFDW2(12, eNDY + sTARTY) = cbuf.Substring(104, 1).TrimEnd
                    JISYFDW2(13, eNDY + sTARTY) = cbuf.Substring(105, 1).TrimEnd
                    JISYFDW2(14, eNDY + sTARTY) = cbuf.Substring(106, 1).TrimEnd
                    JISYFDW2(15, eNDY + sTARTY) = cbuf.Substring(107, 1).TrimEnd
                    JISYFDW2(16, eNDY + sTARTY) = cbuf.Substring(108, 1).TrimEnd
                    JISYFDW2(17, eNDY + sTARTY) = cbuf.Substring(109, 1).TrimEnd
                    JISYFDW2(18, eNDY + sTARTY) = cbuf.Substring(110, 1).TrimEnd
                    JISYFDW2(19, eNDY + sTARTY) = cbuf.Substring(111, 1).TrimEnd
                End If
            Next
            ' True only if this pass added a row.
            If eNDY >= 0 Then
                DJIY07F15 = True
            End If
        Catch ex As Exception
            ' Errors are swallowed and reported as False, and the table is put back as it was
            ' before the call.
            If wKEEP = -1 Then
                ' The table was created by this call, so it goes back to Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' ReDim Preserve keeps rows 0 to wKEEP - 1, the rows present before the call, and
                ' cuts off the rows this call appended. When wKEEP is still -2, the failure came
                ' before any resize and nothing is changed.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Callers get False for both a missing file and a failed read, and cannot tell the two
            ' apart.
            DJIY07F15 = False
        Finally
        End Try
    End Function
End Class
