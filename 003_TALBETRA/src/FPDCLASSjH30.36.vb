' Copies Y06002 records from the two-dimensional string array JISYFDW2 into table JISY07002, one
' row per qualifying record, keyed by a derived check key. DJIY0600212 walks the records in order
' and keeps those whose field 7 is "Y06002", whose field 3 is "04" and whose derived year falls
' inside the given bounds. For each kept record it pulls companion 03, 05 and 06 records with the
' same NENDO, TCD and HCD through ワーク参照1 and ワーク参照2. Each row is first written with an UPDATE on
' CHKKEY, and the same values are sent as an INSERT only when ExecuteSql5 reports zero or fewer
' rows. ToSqlText prepares every text value for a quoted SQL literal, and Option Strict Off lets
' dates and numbers be assigned to String variables implicitly.
Option Strict Off
Option Explicit On

Imports TALBETRA.CmCasj
Imports System.Data.SqlClient
Imports System.Web
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class FPDCLASSjH30

    '*********************************************************************************
    '概要:様式Y06002 保健事業実施計画書（データヘルス計画）（JISY07002）テーブル
    '
    '*********************************************************************************
    Public Function DJIY0600212(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False when JISYFDW2 is Nothing, and is set to True only after the loop
        ' has finished without an exception.
        DJIY0600212 = False
        ' Any exception inside the loop skips the True assignment and is rethrown from the Catch.
        ' This includes a failed date parse, an index past the end of a fetched array, a Nothing
        ' code reaching Trim, or a failing SQL call.
        Try
            ' With no work array there is nothing to copy, so Exit Function leaves the result
            ' False instead of reporting success.
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If
            '******************ﾃﾞｰﾀ有りの場合****ここから***********************************
            Dim w保険者CD As String
            Dim w履歴番号 As String
            Dim wチェックキー As String
            ' The five *_01 variables hold the codes of blocks one to five. They are read from
            ' columns 10, 17, 24, 31 and 38 of the current record.
            Dim w交付税単位費用積算_a26_01 As String
            Dim w交付税単位費用積算_a27_01 As String
            Dim w交付税単位費用積算_b03_01 As String
            Dim w交付税単位費用積算_b07_01 As String
            Dim w交付税単位費用積算_c11_01 As String
            ' The four 計_*_02 variables hold the codes of blocks six to nine. They are read from
            ' positions 6, 13, 20 and 27 of the 05 record's array.
            Dim w交付税単位費用積算_計_a27_02 As String
            Dim w交付税単位費用積算_計_b03_02 As String
            Dim w交付税単位費用積算_計_b07_02 As String
            Dim w交付税単位費用積算_計_c11_02 As String
            ' wSQL is reset to "" before the UPDATE is built, and again before the INSERT, so each
            ' statement starts from an empty string.
            Dim wSQL As String = ""
            '****************変数性質設定************************************************

            '**********処理開始****************************************************

            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first index selects a field and the second a record, so field 0 of record i
                ' is its NENDO, field 1 its TCD and field 2 its HCD. The first record whose NENDO
                ' is Nothing ends the scan, so records after a gap are never processed.
                If JISYFDW2(0, i) Is Nothing = True Then
                    Exit For
                End If
                ' An empty NENDO also ends the scan. Without this check Val("") would give 0, and
                ' the record would be treated as the year 2000.
                If JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' w西暦 is always an eight-character yyyyMMdd string fixed to January 1. For
                ' example, Val("18") + 2000 gives 2018, which is formatted "0000" and suffixed
                ' with "0101" to make "20180101". Val reads only the leading numeric part, so
                ' "18a" also gives 2018, and a non-numeric year gives "20000101".
                Dim w西暦 As String
                '西暦ｾｯﾄ
                w西暦 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                Dim w年度西暦 As String
                ' DateTime.Parse receives text such as "2018/01/01", and the resulting date is
                ' stored back into a String, so w年度西暦 holds the date's text in the current
                ' culture's default format. The filter that follows compares this text with g開始年度
                ' and g終了年度 as strings, so the bounds must use the same format for the range test
                ' to order correctly.
                w年度西暦 = DateTime.Parse(w西暦.Substring(0, 4) & "/" & w西暦.Substring(4, 2) & "/" & w西暦.Substring(6, 2))
                '********************************************************************************************
                '*****　条件　*****
                If JISYFDW2(7, i) = "Y06002" And JISYFDW2(3, i) = "04" And w年度西暦 >= g開始年度 And w年度西暦 <= g終了年度 Then

                    '********************************************************************************************

                    w保険者CD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Reaching here means field 7 is "Y06002", field 3 is "04" and the year text
                    ' lies inside the bounds. w保険者CD is simply the passed prefecture number, and
                    ' w履歴番号 is fixed at 1, which Option Strict Off stores as the string "1".
                    w履歴番号 = 1
                    ' The check key is built from the four-digit year, six zeros, the prefecture
                    ' number as passed, the HCD padded to three digits, and the history number
                    ' padded to two. For year 2018, prefecture "13" and HCD "5" this gives
                    ' "20180000001300501". The prefecture part is not padded, so its length must
                    ' be consistent for keys to match existing rows.
                    wチェックキー = DateTime.Parse(w年度西暦).ToString("yyyy") & "000000" & w保険者CD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w履歴番号).ToString("00")
                    '******Ver.H30.4～対応*********
                    w交付税単位費用積算_a26_01 = JISYFDW2(10, i)
                    ' Blocks one to four each span seven columns: a code followed by six numeric
                    ' values. Their codes are taken from columns 17, 24 and 31 here, after column
                    ' 10 above.
                    w交付税単位費用積算_a27_01 = JISYFDW2(17, i)
                    w交付税単位費用積算_b03_01 = JISYFDW2(24, i)
                    w交付税単位費用積算_b07_01 = JISYFDW2(31, i)
                    ' Everything that follows, including both SQL statements, runs only when ワーク有
                    ' returns True for this record's HCD. It is called against "保険者マスタ" with a
                    ' condition built from the passed prefecture number and SEL=1. Otherwise the
                    ' record is skipped and nothing is written for it.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' Block five's code comes from column 38, the highest column read from the
                        ' record, so the array's first dimension must have at least 39 entries.
                        w交付税単位費用積算_c11_01 = JISYFDW2(38, i)
                        Dim w保険者協議会等_計_a26_02_AZ() As String
                        ' Fetches the 05 record with the same NENDO, TCD and HCD as the current
                        ' one, passing i + 1, the position after the current record. Positions 0–5
                        ' hold block five's numbers, 6, 13, 20 and 27 hold the codes of blocks six
                        ' to nine, and 34–45 hold J3191 to J3221. The array must therefore have at
                        ' least 46 elements.
                        w保険者協議会等_計_a26_02_AZ = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06002 AND REC=05 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' These four codes are AZ positions 6, 13, 20 and 27 copied into named
                        ' variables. The code splitting and name lookup for blocks six to nine
                        ' read these variables.
                        w交付税単位費用積算_計_a27_02 = w保険者協議会等_計_a26_02_AZ(6)
                        w交付税単位費用積算_計_b03_02 = w保険者協議会等_計_a26_02_AZ(13)
                        w交付税単位費用積算_計_b07_02 = w保険者協議会等_計_a26_02_AZ(20)
                        w交付税単位費用積算_計_c11_02 = w保険者協議会等_計_a26_02_AZ(27)
                        Dim w交付税単位費用積算_立ち上げ時_02_AT() As String
                        ' Fetches the 06 record for the same NENDO, TCD and HCD. Its positions
                        ' 0–11 supply J4212 to J5220 at the end of the row, so at least 12
                        ' elements are needed.
                        w交付税単位費用積算_立ち上げ時_02_AT = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06002 AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        '***************************************************************************************
                        '*****更新*****
                        wSQL = ""
                        ' The UPDATE sets every column of the row. A rerun over the same data
                        ' therefore overwrites the earlier row for the same check key instead of
                        ' adding a second one.
                        wSQL = wSQL & "UPDATE JISY07002"
                        wSQL = wSQL & "   SET "
                        ' NENDO is written as the quoted text of w年度西暦, the same text used in
                        ' every Refer condition below.
                        wSQL = wSQL & "NENDO = '" & w年度西暦 & "'"
                        ' TUKI is null and DIV is 1 for every row written by this method.
                        wSQL = wSQL & ",TUKI = null"
                        ' TCD and HCD are written unquoted. HCD is the record's HCD padded to
                        ' three digits (for example, "5" becomes 005), while TCD is the prefecture
                        ' number exactly as passed.
                        wSQL = wSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000") '2019/7/19
                        wSQL = wSQL & ",DIV = " & 1
                        ' CHKKEY is also the value the WHERE clause searches for, so an updated
                        ' row keeps the key it was found by.
                        wSQL = wSQL & ",CHKKEY = '" & ToSqlText(wチェックキー) & "'"
                        ' Val turns blank or non-numeric cells into 0, so no numeric column ever
                        ' receives an empty literal. Fields 8 and 9 feed J3021 and J3031.
                        wSQL = wSQL & ",J3021 = " & Val(JISYFDW2(8, i))
                        wSQL = wSQL & ",J3031 = " & Val(JISYFDW2(9, i))
                        ' J300101 stores block one's whole code, and J300201, J300301 and J300401
                        ' store its characters 1–2, 3–4 and 5–6. For "123456" they get "12", "34"
                        ' and "56". For "1234" the third part is "", because Mid returns an empty
                        ' string once the start is past the end.
                        wSQL = wSQL & ",J300101 = '" & ToSqlText(JISYFDW2(10, i)) & "'"
                        ' A code made only of spaces stores "" in all three parts. A Nothing code
                        ' throws on Trim and ends the run through the Catch.
                        wSQL = wSQL & ",J300201 = '" & ToSqlText(If(w交付税単位費用積算_a26_01.Trim <> "", Mid(w交付税単位費用積算_a26_01, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300301 = '" & ToSqlText(If(w交付税単位費用積算_a26_01.Trim <> "", Mid(w交付税単位費用積算_a26_01, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300401 = '" & ToSqlText(If(w交付税単位費用積算_a26_01.Trim <> "", Mid(w交付税単位費用積算_a26_01, 5, 2), "")) & "'"

                        ' w西暦 always has eight characters here, so only the code decides the
                        ' branch. A non-blank code is looked up with Refer in 附表事業名 using the same
                        ' NENDO text, 区分=2 and the trimmed code, and a blank code stores ''. This
                        ' pattern repeats for all nine blocks in both statements.
                        If w西暦.Trim <> "" And w交付税単位費用積算_a26_01.Trim <> "" Then       '2019/7/19
                            ' Refer's result also passes through ToSqlText, so any apostrophe in a
                            ' looked-up name is doubled inside the literal.
                            wSQL = wSQL & ",J304001 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_a26_01.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304001 = ''"
                        End If


                        ' Block one's six numbers come from fields 11–16 and go into J3041, J3042,
                        ' J3044, J3045, J3047 and J3048 with suffix 01. The two-digit suffix of
                        ' each J300x and J304x column names its block, from 01 to 09.
                        wSQL = wSQL & ",J304101 = " & Val(JISYFDW2(11, i))
                        wSQL = wSQL & ",J304201 = " & Val(JISYFDW2(12, i))
                        ' Only the third of each block's six values is scaled, by 1/100000. A cell
                        ' of "1234567" is written as 12.34567, and a blank cell as 0.
                        wSQL = wSQL & ",J304401 = " & Val(JISYFDW2(13, i)) / 100000
                        wSQL = wSQL & ",J304501 = " & Val(JISYFDW2(14, i))
                        wSQL = wSQL & ",J304701 = " & Val(JISYFDW2(15, i))
                        wSQL = wSQL & ",J304801 = " & Val(JISYFDW2(16, i))
                        ' Block two repeats block one's layout seven columns later: code from
                        ' field 17, numbers from fields 18–23, and columns ending in 02.
                        wSQL = wSQL & ",J300102 = '" & ToSqlText(JISYFDW2(17, i)) & "'"
                        wSQL = wSQL & ",J300202 = '" & ToSqlText(If(w交付税単位費用積算_a27_01.Trim <> "", Mid(w交付税単位費用積算_a27_01, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300302 = '" & ToSqlText(If(w交付税単位費用積算_a27_01.Trim <> "", Mid(w交付税単位費用積算_a27_01, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300402 = '" & ToSqlText(If(w交付税単位費用積算_a27_01.Trim <> "", Mid(w交付税単位費用積算_a27_01, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_a27_01.Trim <> "" Then  '2019/7/19
                            wSQL = wSQL & ",J304002 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_a27_01.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304002 = ''"
                        End If


                        wSQL = wSQL & ",J304102 = " & Val(JISYFDW2(18, i))
                        wSQL = wSQL & ",J304202 = " & Val(JISYFDW2(19, i))
                        wSQL = wSQL & ",J304402 = " & Val(JISYFDW2(20, i)) / 100000
                        wSQL = wSQL & ",J304502 = " & Val(JISYFDW2(21, i))
                        wSQL = wSQL & ",J304702 = " & Val(JISYFDW2(22, i))
                        wSQL = wSQL & ",J304802 = " & Val(JISYFDW2(23, i))
                        ' Block three has its code in field 24 and its numbers in fields 25–30,
                        ' with columns ending in 03.
                        wSQL = wSQL & ",J300103 = '" & ToSqlText(JISYFDW2(24, i)) & "'"
                        wSQL = wSQL & ",J300203 = '" & ToSqlText(If(w交付税単位費用積算_b03_01.Trim <> "", Mid(w交付税単位費用積算_b03_01, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300303 = '" & ToSqlText(If(w交付税単位費用積算_b03_01.Trim <> "", Mid(w交付税単位費用積算_b03_01, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300403 = '" & ToSqlText(If(w交付税単位費用積算_b03_01.Trim <> "", Mid(w交付税単位費用積算_b03_01, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_b03_01.Trim <> "" Then   '2019/7/19
                            wSQL = wSQL & ",J304003 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_b03_01.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304003 = ''"
                        End If


                        wSQL = wSQL & ",J304103 = " & Val(JISYFDW2(25, i))
                        wSQL = wSQL & ",J304203 = " & Val(JISYFDW2(26, i))
                        wSQL = wSQL & ",J304403 = " & Val(JISYFDW2(27, i)) / 100000
                        wSQL = wSQL & ",J304503 = " & Val(JISYFDW2(28, i))
                        wSQL = wSQL & ",J304703 = " & Val(JISYFDW2(29, i))
                        wSQL = wSQL & ",J304803 = " & Val(JISYFDW2(30, i))
                        ' Block four has its code in field 31 and its numbers in fields 32–37,
                        ' with columns ending in 04.
                        wSQL = wSQL & ",J300104 = '" & ToSqlText(JISYFDW2(31, i)) & "'"
                        wSQL = wSQL & ",J300204 = '" & ToSqlText(If(w交付税単位費用積算_b07_01.Trim <> "", Mid(w交付税単位費用積算_b07_01, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300304 = '" & ToSqlText(If(w交付税単位費用積算_b07_01.Trim <> "", Mid(w交付税単位費用積算_b07_01, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300404 = '" & ToSqlText(If(w交付税単位費用積算_b07_01.Trim <> "", Mid(w交付税単位費用積算_b07_01, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_b07_01.Trim <> "" Then    '2019/7/19
                            wSQL = wSQL & ",J304004 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_b07_01.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304004 = ''"
                        End If


                        wSQL = wSQL & ",J304104 = " & Val(JISYFDW2(32, i))
                        wSQL = wSQL & ",J304204 = " & Val(JISYFDW2(33, i))
                        wSQL = wSQL & ",J304404 = " & Val(JISYFDW2(34, i)) / 100000
                        wSQL = wSQL & ",J304504 = " & Val(JISYFDW2(35, i))
                        wSQL = wSQL & ",J304704 = " & Val(JISYFDW2(36, i))
                        wSQL = wSQL & ",J304804 = " & Val(JISYFDW2(37, i))
                        ' Block five takes its code from field 38 of the current record, but its
                        ' six numbers from positions 0–5 of the 05 record's array.
                        wSQL = wSQL & ",J300105 = '" & ToSqlText(JISYFDW2(38, i)) & "'"
                        wSQL = wSQL & ",J300205 = '" & ToSqlText(If(w交付税単位費用積算_c11_01.Trim <> "", Mid(w交付税単位費用積算_c11_01, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300305 = '" & ToSqlText(If(w交付税単位費用積算_c11_01.Trim <> "", Mid(w交付税単位費用積算_c11_01, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300405 = '" & ToSqlText(If(w交付税単位費用積算_c11_01.Trim <> "", Mid(w交付税単位費用積算_c11_01, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_c11_01.Trim <> "" Then   ' 	2019/7/19
                            wSQL = wSQL & ",J304005 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_c11_01.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304005 = ''"
                        End If


                        ' From here on the 05 record's array supplies the values. Block five's
                        ' numbers come first, then blocks six to nine, each as a code plus six
                        ' numbers at positions 6–12, 13–19, 20–26 and 27–33.
                        wSQL = wSQL & ",J304105 = " & Val(w保険者協議会等_計_a26_02_AZ(0))
                        wSQL = wSQL & ",J304205 = " & Val(w保険者協議会等_計_a26_02_AZ(1))
                        wSQL = wSQL & ",J304405 = " & Val(w保険者協議会等_計_a26_02_AZ(2)) / 100000
                        wSQL = wSQL & ",J304505 = " & Val(w保険者協議会等_計_a26_02_AZ(3))
                        wSQL = wSQL & ",J304705 = " & Val(w保険者協議会等_計_a26_02_AZ(4))
                        wSQL = wSQL & ",J304805 = " & Val(w保険者協議会等_計_a26_02_AZ(5))
                        ' Block six's code is written straight from AZ(6). The same value, held in
                        ' w交付税単位費用積算_計_a27_02, drives the split and the name lookup.
                        wSQL = wSQL & ",J300106 = '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(6)) & "'"
                        wSQL = wSQL & ",J300206 = '" & ToSqlText(If(w交付税単位費用積算_計_a27_02.Trim <> "", Mid(w交付税単位費用積算_計_a27_02, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300306 = '" & ToSqlText(If(w交付税単位費用積算_計_a27_02.Trim <> "", Mid(w交付税単位費用積算_計_a27_02, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300406 = '" & ToSqlText(If(w交付税単位費用積算_計_a27_02.Trim <> "", Mid(w交付税単位費用積算_計_a27_02, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_計_a27_02.Trim <> "" Then       '2019/7/19
                            wSQL = wSQL & ",J304006 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_a27_02.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304006 = ''"
                        End If


                        wSQL = wSQL & ",J304106 = " & Val(w保険者協議会等_計_a26_02_AZ(7))
                        wSQL = wSQL & ",J304206 = " & Val(w保険者協議会等_計_a26_02_AZ(8))
                        wSQL = wSQL & ",J304406 = " & Val(w保険者協議会等_計_a26_02_AZ(9)) / 100000
                        wSQL = wSQL & ",J304506 = " & Val(w保険者協議会等_計_a26_02_AZ(10))
                        wSQL = wSQL & ",J304706 = " & Val(w保険者協議会等_計_a26_02_AZ(11))
                        wSQL = wSQL & ",J304806 = " & Val(w保険者協議会等_計_a26_02_AZ(12))
                        ' Block seven uses the code at AZ(13) and numbers at AZ(14)–AZ(19), with
                        ' columns ending in 07.
                        wSQL = wSQL & ",J300107 = '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(13)) & "'"
                        wSQL = wSQL & ",J300207 = '" & ToSqlText(If(w交付税単位費用積算_計_b03_02.Trim <> "", Mid(w交付税単位費用積算_計_b03_02, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300307 = '" & ToSqlText(If(w交付税単位費用積算_計_b03_02.Trim <> "", Mid(w交付税単位費用積算_計_b03_02, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300407 = '" & ToSqlText(If(w交付税単位費用積算_計_b03_02.Trim <> "", Mid(w交付税単位費用積算_計_b03_02, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_計_b03_02.Trim <> "" Then       '2019/7/19
                            wSQL = wSQL & ",J304007 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_b03_02.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304007 = ''"
                        End If


                        wSQL = wSQL & ",J304107 = " & Val(w保険者協議会等_計_a26_02_AZ(14))
                        wSQL = wSQL & ",J304207 = " & Val(w保険者協議会等_計_a26_02_AZ(15))
                        wSQL = wSQL & ",J304407 = " & Val(w保険者協議会等_計_a26_02_AZ(16)) / 100000
                        wSQL = wSQL & ",J304507 = " & Val(w保険者協議会等_計_a26_02_AZ(17))
                        wSQL = wSQL & ",J304707 = " & Val(w保険者協議会等_計_a26_02_AZ(18))
                        wSQL = wSQL & ",J304807 = " & Val(w保険者協議会等_計_a26_02_AZ(19))
                        ' Block eight uses the code at AZ(20) and numbers at AZ(21)–AZ(26), with
                        ' columns ending in 08.
                        wSQL = wSQL & ",J300108 = '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(20)) & "'"
                        wSQL = wSQL & ",J300208 = '" & ToSqlText(If(w交付税単位費用積算_計_b07_02.Trim <> "", Mid(w交付税単位費用積算_計_b07_02, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300308 = '" & ToSqlText(If(w交付税単位費用積算_計_b07_02.Trim <> "", Mid(w交付税単位費用積算_計_b07_02, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300408 = '" & ToSqlText(If(w交付税単位費用積算_計_b07_02.Trim <> "", Mid(w交付税単位費用積算_計_b07_02, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_計_b07_02.Trim <> "" Then        '2019/7/19
                            wSQL = wSQL & ",J304008 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_b07_02.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304008 = ''"
                        End If


                        wSQL = wSQL & ",J304108 = " & Val(w保険者協議会等_計_a26_02_AZ(21))
                        wSQL = wSQL & ",J304208 = " & Val(w保険者協議会等_計_a26_02_AZ(22))
                        wSQL = wSQL & ",J304408 = " & Val(w保険者協議会等_計_a26_02_AZ(23)) / 100000
                        wSQL = wSQL & ",J304508 = " & Val(w保険者協議会等_計_a26_02_AZ(24))
                        wSQL = wSQL & ",J304708 = " & Val(w保険者協議会等_計_a26_02_AZ(25))
                        wSQL = wSQL & ",J304808 = " & Val(w保険者協議会等_計_a26_02_AZ(26))
                        ' Block nine uses the code at AZ(27) and numbers at AZ(28)–AZ(33), with
                        ' columns ending in 09.
                        wSQL = wSQL & ",J300109 = '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(27)) & "'"
                        wSQL = wSQL & ",J300209 = '" & ToSqlText(If(w交付税単位費用積算_計_c11_02.Trim <> "", Mid(w交付税単位費用積算_計_c11_02, 1, 2), "")) & "'"
                        wSQL = wSQL & ",J300309 = '" & ToSqlText(If(w交付税単位費用積算_計_c11_02.Trim <> "", Mid(w交付税単位費用積算_計_c11_02, 3, 2), "")) & "'"
                        wSQL = wSQL & ",J300409 = '" & ToSqlText(If(w交付税単位費用積算_計_c11_02.Trim <> "", Mid(w交付税単位費用積算_計_c11_02, 5, 2), "")) & "'"

                        If w西暦.Trim <> "" And w交付税単位費用積算_計_c11_02.Trim <> "" Then
                            wSQL = wSQL & ",J304009 = '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_c11_02.Trim) & "'")) & "'" '2015.4 現在
                        Else
                            wSQL = wSQL & ",J304009 = ''"
                        End If

                        wSQL = wSQL & ",J304109 = " & Val(w保険者協議会等_計_a26_02_AZ(28))
                        wSQL = wSQL & ",J304209 = " & Val(w保険者協議会等_計_a26_02_AZ(29))
                        wSQL = wSQL & ",J304409 = " & Val(w保険者協議会等_計_a26_02_AZ(30)) / 100000
                        wSQL = wSQL & ",J304509 = " & Val(w保険者協議会等_計_a26_02_AZ(31))
                        wSQL = wSQL & ",J304709 = " & Val(w保険者協議会等_計_a26_02_AZ(32))
                        wSQL = wSQL & ",J304809 = " & Val(w保険者協議会等_計_a26_02_AZ(33))
                        ' J2191 is the DATA35 value of the 03 record with the same NENDO, TCD and
                        ' HCD, fetched through ワーク参照2 with 1 as its last argument; Val turns a
                        ' blank result into 0. The INSERT repeats this lookup, so it runs twice
                        ' when the UPDATE finds no row.
                        wSQL = wSQL & ",J2191 = " & Val(ワーク参照2("JISYFDW2", "DATA35", "様式=Y06002 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                        ' Positions 34–45 of the 05 record's array fill J3191 through J3221 in
                        ' order, without scaling.
                        wSQL = wSQL & ",J3191 = " & Val(w保険者協議会等_計_a26_02_AZ(34))
                        wSQL = wSQL & ",J3201 = " & Val(w保険者協議会等_計_a26_02_AZ(35))
                        wSQL = wSQL & ",J3202 = " & Val(w保険者協議会等_計_a26_02_AZ(36))
                        wSQL = wSQL & ",J3205 = " & Val(w保険者協議会等_計_a26_02_AZ(37))
                        wSQL = wSQL & ",J3207 = " & Val(w保険者協議会等_計_a26_02_AZ(38))
                        wSQL = wSQL & ",J3208 = " & Val(w保険者協議会等_計_a26_02_AZ(39))
                        wSQL = wSQL & ",J3211 = " & Val(w保険者協議会等_計_a26_02_AZ(40))
                        wSQL = wSQL & ",J3212 = " & Val(w保険者協議会等_計_a26_02_AZ(41))
                        wSQL = wSQL & ",J3215 = " & Val(w保険者協議会等_計_a26_02_AZ(42))
                        wSQL = wSQL & ",J3217 = " & Val(w保険者協議会等_計_a26_02_AZ(43))
                        wSQL = wSQL & ",J3218 = " & Val(w保険者協議会等_計_a26_02_AZ(44))
                        wSQL = wSQL & ",J3221 = " & Val(w保険者協議会等_計_a26_02_AZ(45))
                        ' The 06 record's array fills J4212 through J5220 in order, starting from
                        ' position 0.
                        wSQL = wSQL & ",J4212 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(0))
                        wSQL = wSQL & ",J4217 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(1))
                        wSQL = wSQL & ",J4218 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(2))
                        wSQL = wSQL & ",J5191 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(3))
                        wSQL = wSQL & ",J5211 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(4))
                        wSQL = wSQL & ",J5212 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(5))
                        ' Positions 6, 9 and 11 of the 06 record's array are scaled by 1/1000
                        ' rather than 1/100000, so "2500" is written as 2.5.
                        wSQL = wSQL & ",J5213 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(6)) / 1000
                        wSQL = wSQL & ",J5215 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(7))
                        wSQL = wSQL & ",J5217 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(8))
                        wSQL = wSQL & ",J5218 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(9)) / 1000
                        wSQL = wSQL & ",J5219 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(10))
                        wSQL = wSQL & ",J5220 = " & Val(w交付税単位費用積算_立ち上げ時_02_AT(11)) / 1000
                        ' The match is on CHKKEY alone, so an existing row with this key is
                        ' overwritten even if its other columns differ.
                        wSQL = wSQL & " WHERE "
                        wSQL = wSQL & "CHKKEY = '" & ToSqlText(wチェックキー) & "'"
                        ' ExecuteSql5's result is treated as a row count. Zero or less means no
                        ' row had this key, so the same values are inserted; a positive result
                        ' skips the INSERT.
                        If dbj.ExecuteSql5(wSQL) <= 0 Then
                            '***************************************************************************************
                            '*****追加*****
                            wSQL = ""
                            ' The column list and the VALUES list below are paired only by
                            ' position. Adding, removing or reordering a column needs the same
                            ' change in both lists and in the UPDATE above.
                            wSQL = wSQL & "Insert Into JISY07002"
                            wSQL = wSQL & "  ("
                            wSQL = wSQL & "NENDO"
                            wSQL = wSQL & ",TUKI"
                            wSQL = wSQL & ",TCD"
                            wSQL = wSQL & ",HCD"
                            wSQL = wSQL & ",DIV"
                            wSQL = wSQL & ",CHKKEY"
                            wSQL = wSQL & ",J3021"
                            wSQL = wSQL & ",J3031"
                            wSQL = wSQL & ",J300101"
                            wSQL = wSQL & ",J300201"
                            wSQL = wSQL & ",J300301"
                            wSQL = wSQL & ",J300401"
                            wSQL = wSQL & ",J304001"
                            wSQL = wSQL & ",J304101"
                            wSQL = wSQL & ",J304201"
                            wSQL = wSQL & ",J304401"
                            wSQL = wSQL & ",J304501"
                            wSQL = wSQL & ",J304701"
                            wSQL = wSQL & ",J304801"
                            wSQL = wSQL & ",J300102"
                            wSQL = wSQL & ",J300202"
                            wSQL = wSQL & ",J300302"
                            wSQL = wSQL & ",J300402"
                            wSQL = wSQL & ",J304002"
                            wSQL = wSQL & ",J304102"
                            wSQL = wSQL & ",J304202"
                            wSQL = wSQL & ",J304402"
                            wSQL = wSQL & ",J304502"
                            wSQL = wSQL & ",J304702"
                            wSQL = wSQL & ",J304802"
                            wSQL = wSQL & ",J300103"
                            wSQL = wSQL & ",J300203"
                            wSQL = wSQL & ",J300303"
                            wSQL = wSQL & ",J300403"
                            wSQL = wSQL & ",J304003"
                            wSQL = wSQL & ",J304103"
                            wSQL = wSQL & ",J304203"
                            wSQL = wSQL & ",J304403"
                            wSQL = wSQL & ",J304503"
                            wSQL = wSQL & ",J304703"
                            wSQL = wSQL & ",J304803"
                            wSQL = wSQL & ",J300104"
                            wSQL = wSQL & ",J300204"
                            wSQL = wSQL & ",J300304"
                            wSQL = wSQL & ",J300404"
                            wSQL = wSQL & ",J304004"
                            wSQL = wSQL & ",J304104"
                            wSQL = wSQL & ",J304204"
                            wSQL = wSQL & ",J304404"
                            wSQL = wSQL & ",J304504"
                            wSQL = wSQL & ",J304704"
                            wSQL = wSQL & ",J304804"
                            wSQL = wSQL & ",J300105"
                            wSQL = wSQL & ",J300205"
                            wSQL = wSQL & ",J300305"
                            wSQL = wSQL & ",J300405"
                            wSQL = wSQL & ",J304005"
                            wSQL = wSQL & ",J304105"
                            wSQL = wSQL & ",J304205"
                            wSQL = wSQL & ",J304405"
                            wSQL = wSQL & ",J304505"
                            wSQL = wSQL & ",J304705"
                            wSQL = wSQL & ",J304805"
                            wSQL = wSQL & ",J300106"
                            wSQL = wSQL & ",J300206"
                            wSQL = wSQL & ",J300306"
                            wSQL = wSQL & ",J300406"
                            wSQL = wSQL & ",J304006"
                            wSQL = wSQL & ",J304106"
                            wSQL = wSQL & ",J304206"
                            wSQL = wSQL & ",J304406"
                            wSQL = wSQL & ",J304506"
                            wSQL = wSQL & ",J304706"
                            wSQL = wSQL & ",J304806"
                            wSQL = wSQL & ",J300107"
                            wSQL = wSQL & ",J300207"
                            wSQL = wSQL & ",J300307"
                            wSQL = wSQL & ",J300407"
                            wSQL = wSQL & ",J304007"
                            wSQL = wSQL & ",J304107"
                            wSQL = wSQL & ",J304207"
                            wSQL = wSQL & ",J304407"
                            wSQL = wSQL & ",J304507"
                            wSQL = wSQL & ",J304707"
                            wSQL = wSQL & ",J304807"
                            wSQL = wSQL & ",J300108"
                            wSQL = wSQL & ",J300208"
                            wSQL = wSQL & ",J300308"
                            wSQL = wSQL & ",J300408"
                            wSQL = wSQL & ",J304008"
                            wSQL = wSQL & ",J304108"
                            wSQL = wSQL & ",J304208"
                            wSQL = wSQL & ",J304408"
                            wSQL = wSQL & ",J304508"
                            wSQL = wSQL & ",J304708"
                            wSQL = wSQL & ",J304808"
                            wSQL = wSQL & ",J300109"
                            wSQL = wSQL & ",J300209"
                            wSQL = wSQL & ",J300309"
                            wSQL = wSQL & ",J300409"
                            wSQL = wSQL & ",J304009"
                            wSQL = wSQL & ",J304109"
                            wSQL = wSQL & ",J304209"
                            wSQL = wSQL & ",J304409"
                            wSQL = wSQL & ",J304509"
                            wSQL = wSQL & ",J304709"
                            wSQL = wSQL & ",J304809"
                            wSQL = wSQL & ",J2191"
                            wSQL = wSQL & ",J3191"
                            wSQL = wSQL & ",J3201"
                            wSQL = wSQL & ",J3202"
                            wSQL = wSQL & ",J3205"
                            wSQL = wSQL & ",J3207"
                            wSQL = wSQL & ",J3208"
                            wSQL = wSQL & ",J3211"
                            wSQL = wSQL & ",J3212"
                            wSQL = wSQL & ",J3215"
                            wSQL = wSQL & ",J3217"
                            wSQL = wSQL & ",J3218"
                            wSQL = wSQL & ",J3221"
                            wSQL = wSQL & ",J4212"
                            wSQL = wSQL & ",J4217"
                            wSQL = wSQL & ",J4218"
                            wSQL = wSQL & ",J5191"
                            wSQL = wSQL & ",J5211"
                            wSQL = wSQL & ",J5212"
                            wSQL = wSQL & ",J5213"
                            wSQL = wSQL & ",J5215"
                            wSQL = wSQL & ",J5217"
                            wSQL = wSQL & ",J5218"
                            wSQL = wSQL & ",J5219"
                            wSQL = wSQL & ",J5220"
                            ' The values follow exactly the column order above, and each is built
                            ' the same way as its counterpart in the UPDATE.
                            wSQL = wSQL & ") Values  ("
                            wSQL = wSQL & " '" & w年度西暦 & "'"
                            ' TUKI is null, followed by TCD as passed, HCD padded to three digits,
                            ' DIV 1 and the check key, matching the UPDATE.
                            wSQL = wSQL & ", " & "null"
                            wSQL = wSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wSQL = wSQL & "," & Val(JISYFDW2(2, i)).ToString("000") '2019/7/19
                            wSQL = wSQL & "," & 1
                            wSQL = wSQL & ",'" & ToSqlText(wチェックキー) & "'"
                            wSQL = wSQL & "," & Val(JISYFDW2(8, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(9, i))
                            ' Block one is built again: the whole code, its three two-character
                            ' parts and the looked-up name, then six numbers with the third
                            ' divided by 100000.
                            wSQL = wSQL & ", '" & ToSqlText(JISYFDW2(10, i)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_a26_01.Trim <> "", Mid(w交付税単位費用積算_a26_01, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_a26_01.Trim <> "", Mid(w交付税単位費用積算_a26_01, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_a26_01.Trim <> "", Mid(w交付税単位費用積算_a26_01, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_a26_01.Trim <> "" Then   '	2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_a26_01.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If


                            wSQL = wSQL & "," & Val(JISYFDW2(11, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(12, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(13, i)) / 100000
                            wSQL = wSQL & "," & Val(JISYFDW2(14, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(15, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(16, i))
                            wSQL = wSQL & ", '" & ToSqlText(JISYFDW2(17, i)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_a27_01.Trim <> "", Mid(w交付税単位費用積算_a27_01, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_a27_01.Trim <> "", Mid(w交付税単位費用積算_a27_01, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_a27_01.Trim <> "", Mid(w交付税単位費用積算_a27_01, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_a27_01.Trim <> "" Then   ' 	2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_a27_01.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If

                            ' Block two's numbers come from fields 18–23, mirroring the UPDATE.
                            wSQL = wSQL & "," & Val(JISYFDW2(18, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(19, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(20, i)) / 100000
                            wSQL = wSQL & "," & Val(JISYFDW2(21, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(22, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(23, i))
                            wSQL = wSQL & ", '" & ToSqlText(JISYFDW2(24, i)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_b03_01.Trim <> "", Mid(w交付税単位費用積算_b03_01, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_b03_01.Trim <> "", Mid(w交付税単位費用積算_b03_01, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_b03_01.Trim <> "", Mid(w交付税単位費用積算_b03_01, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_b03_01.Trim <> "" Then   '	2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_b03_01.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If


                            ' Block three's numbers come from fields 25–30.
                            wSQL = wSQL & "," & Val(JISYFDW2(25, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(26, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(27, i)) / 100000
                            wSQL = wSQL & "," & Val(JISYFDW2(28, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(29, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(30, i))
                            wSQL = wSQL & ", '" & ToSqlText(JISYFDW2(31, i)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_b07_01.Trim <> "", Mid(w交付税単位費用積算_b07_01, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_b07_01.Trim <> "", Mid(w交付税単位費用積算_b07_01, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_b07_01.Trim <> "", Mid(w交付税単位費用積算_b07_01, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_b07_01.Trim <> "" Then    '2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_b07_01.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If


                            ' Block four's numbers come from fields 32–37.
                            wSQL = wSQL & "," & Val(JISYFDW2(32, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(33, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(34, i)) / 100000
                            wSQL = wSQL & "," & Val(JISYFDW2(35, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(36, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(37, i))
                            wSQL = wSQL & ", '" & ToSqlText(JISYFDW2(38, i)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_c11_01.Trim <> "", Mid(w交付税単位費用積算_c11_01, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_c11_01.Trim <> "", Mid(w交付税単位費用積算_c11_01, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_c11_01.Trim <> "", Mid(w交付税単位費用積算_c11_01, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_c11_01.Trim <> "" Then    '2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_c11_01.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If


                            ' Block five's numbers come from positions 0–5 of the 05 record's
                            ' array, as in the UPDATE.
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(0))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(1))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(2)) / 100000
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(3))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(4))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(5))
                            wSQL = wSQL & ", '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(6)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_a27_02.Trim <> "", Mid(w交付税単位費用積算_計_a27_02, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_a27_02.Trim <> "", Mid(w交付税単位費用積算_計_a27_02, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_a27_02.Trim <> "", Mid(w交付税単位費用積算_計_a27_02, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_計_a27_02.Trim <> "" Then      '2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_a27_02.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If

                            ' Blocks six to nine follow, reading codes and numbers from the same
                            ' array positions as the UPDATE.
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(7))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(8))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(9)) / 100000
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(10))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(11))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(12))
                            wSQL = wSQL & ", '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(13)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_b03_02.Trim <> "", Mid(w交付税単位費用積算_計_b03_02, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_b03_02.Trim <> "", Mid(w交付税単位費用積算_計_b03_02, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_b03_02.Trim <> "", Mid(w交付税単位費用積算_計_b03_02, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_計_b03_02.Trim <> "" Then    ' 	2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_b03_02.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If


                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(14))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(15))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(16)) / 100000
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(17))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(18))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(19))
                            wSQL = wSQL & ", '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(20)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_b07_02.Trim <> "", Mid(w交付税単位費用積算_計_b07_02, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_b07_02.Trim <> "", Mid(w交付税単位費用積算_計_b07_02, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_b07_02.Trim <> "", Mid(w交付税単位費用積算_計_b07_02, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_計_b07_02.Trim <> "" Then    ' 	2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_b07_02.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If

                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(21))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(22))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(23)) / 100000
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(24))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(25))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(26))
                            wSQL = wSQL & ", '" & ToSqlText(w保険者協議会等_計_a26_02_AZ(27)) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_c11_02.Trim <> "", Mid(w交付税単位費用積算_計_c11_02, 1, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_c11_02.Trim <> "", Mid(w交付税単位費用積算_計_c11_02, 3, 2), "")) & "'"
                            wSQL = wSQL & ",'" & ToSqlText(If(w交付税単位費用積算_計_c11_02.Trim <> "", Mid(w交付税単位費用積算_計_c11_02, 5, 2), "")) & "'"

                            If w西暦.Trim <> "" And w交付税単位費用積算_計_c11_02.Trim <> "" Then    ' 	2019/7/19
                                wSQL = wSQL & ", '" & ToSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度西暦 & "' AND 区分=2 AND CD='" & ToSqlText(w交付税単位費用積算_計_c11_02.Trim) & "'")) & "'" '2015.4 現在
                            Else
                                wSQL = wSQL & ",''"
                            End If

                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(28))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(29))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(30)) / 100000
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(31))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(32))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(33))
                            ' This is the same 03 record lookup as in the UPDATE, evaluated again
                            ' here.
                            wSQL = wSQL & "," & Val(ワーク参照2("JISYFDW2", "DATA35", "様式=Y06002 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), 1))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(34))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(35))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(36))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(37))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(38))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(39))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(40))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(41))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(42))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(43))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(44))
                            wSQL = wSQL & "," & Val(w保険者協議会等_計_a26_02_AZ(45))
                            ' The 06 record's values fill J4212 to J5220, with positions 6, 9 and
                            ' 11 again divided by 1000.
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(0))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(1))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(2))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(3))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(4))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(5))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(6)) / 1000
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(7))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(8))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(9)) / 1000
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(10))
                            wSQL = wSQL & "," & Val(w交付税単位費用積算_立ち上げ時_02_AT(11)) / 1000
                            wSQL = wSQL & ")"
                            ' The return value of this call is not used, so the loop moves on to
                            ' the next record unless the call throws.
                            dbj.ExecuteSql5(wSQL)
                        End If
                        '******ここまで*********
                    End If
                End If
            Next
            '******************ﾃﾞｰﾀ有りの場合****ここまで***********************************
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name. Rows written for earlier records are not undone by this method.
            Throw New Exception("DJIY0600212 " & ex.Message, ex)
        End Try
        ' Reached only when the loop ends without an exception, including the case where no record
        ' matches and nothing is written.
        DJIY0600212 = True
    End Function

    ''' <summary>
    ''' Converts any value to text and doubles each single quote so it can sit between quotes in the
    ''' SQL built above; for example, "a'b" becomes "a''b". Convert.ToString returns "" for Nothing,
    ''' so a missing value becomes an empty literal.
    ''' </summary>
    Private Shared Function ToSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function



End Class
