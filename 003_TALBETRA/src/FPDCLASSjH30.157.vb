' Loads fixed-width insurer records from a Shift_JIS text file into the shared two-dimensional
' work array JISYFDW2, then writes selected figures from that array into table JISY08F22B.
' DJIY0702F01 fills the array first. It appends one column per record of type "01", using row
' indices as field slots, and shrinks the array back to its earlier size if anything fails.
' DJIY07026F13 then scans those columns and keeps the ones of form Y07026F inside a year range.
' For each one it pulls the matching record types 02, 04, 06 and 08 through ワーク参照1 and writes one
' row per insurer keyed by CHKKEY, trying UPDATE first and INSERT only when no row changed.
Option Strict Off
Option Explicit On

Imports TALBETRA.DB1

Imports TALBETRA.FUNCTION1

Imports Microsoft.VisualBasic

Imports System.Data.SqlClient

Imports System.Text

Imports System.IO

Partial Public Class FPDCLASSjH30

    '***　ＪＩＳデータに配分後保険者マスタデータ変更する

    '*******************************************************************************
    '　機能：ＪＩＳデータに配分後保険者マスタデータ変更する

    '（　NENDO , TCD , HCD , DIV , CHKKEY , J0151 , J1501 , J1502 , J1503 , J1504 , J1505 , J1506 , J1508 , J1509 , J2501 ,
    '　J2502 , J2503 , J2504 , J2505 , J2506 , J2508 , J2509 , J3501 , J3502 , J3503 , J3504 , J3505 , J3508 , J3509 ,
    '　J4501 , J4502 , J4503 , J4504 , J4505 , J4508 , J4509 ）

    '**　Ｙ０７０２６Ｆ１３
    Function DJIY07026F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts False so that an early exit reports failure; it becomes True only
        ' after the loop finishes, and an exception is rethrown rather than returned.
        DJIY07026F13 = False

        Try

            Dim sql As String

            ' Without a loaded work array there is nothing to write, so the call reports False
            ' rather than True.
            If JISYFDW2 Is Nothing Then
                DJIY07026F13 = False
                Exit Function
            End If

            sql = ""

            ' Records are stored as columns in the second dimension, one per loaded line, so the
            ' loop walks GetLength(1).
            For n As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' A column whose year slot is empty or unset ends the scan, so any records after
                ' it are not written even if they are filled.
                If JISYFDW2(0, n) Is Nothing OrElse JISYFDW2(0, n) = "" Then Exit For

                Dim wNENDO As String
                ' The two-digit year becomes the first of January of that year in the 2000s: "18"
                ' gives 2018 and "20180101". A non-numeric year makes Val return 0 and gives
                ' "20000101".
                wNENDO = (Val(JISYFDW2(0, n)) + 2000).ToString("0000") & "0101"    'レコード内の年度
                ' Under Option Strict Off the parsed date is converted implicitly to a String, so
                ' wNDATE holds the date in the current culture's text form; that text goes into
                ' the SQL and the range test.
                Dim wNDATE As String = DateTime.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))

                ' Only type-01 records of form Y07026F are handled. The range test compares
                ' strings, so both bounds must be written in the same text form as wNDATE for the
                ' order to hold.
                If JISYFDW2(7, n) = "Y07026F" And JISYFDW2(3, n) = "01" And wNDATE >= g開始年度 And wNDATE <= g終了年度 Then

                    Dim wHCD As String
                    Dim wDIV As String
                    Dim wCHKKEY As String

                    ' The prefecture code comes from the caller, not from the record, so every row
                    ' written in one call gets the same TCD and the same key segment.
                    wHCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    wDIV = "00"

                    ' For year 2018, prefecture "13" and insurer "123" this gives "2018" & "000000"
                    ' & "13" & "123" & "00" = "20180000001312300". The insurer code goes into the
                    ' key as three digits, so "5" and "005" give the same key.
                    wCHKKEY = DateTime.Parse(wNDATE).ToString("yyyy") & "000000" & wHCD & Val(JISYFDW2(2, n)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                    '保険者マスタの対象のレコードのデータを取得
                    If ワーク有(JISYFDW2(2, n), "保険者マスタ", "HCD", "SEL=1") Then

                        ' The detail records 02, 04, 06 and 08 of the same year, submitter and
                        ' insurer are fetched with n + 1 passed along; values are read from fixed
                        ' slots of each returned array.
                        Dim w1() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=02 AND NENDO=" & JISYFDW2(0, n) & " AND TCD=" & JISYFDW2(1, n) & " AND HCD=" & JISYFDW2(2, n), n + 1)
                        Dim w2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=04 AND NENDO=" & JISYFDW2(0, n) & " AND TCD=" & JISYFDW2(1, n) & " AND HCD=" & JISYFDW2(2, n), n + 1)
                        Dim w3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=06 AND NENDO=" & JISYFDW2(0, n) & " AND TCD=" & JISYFDW2(1, n) & " AND HCD=" & JISYFDW2(2, n), n + 1)
                        Dim w4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=08 AND NENDO=" & JISYFDW2(0, n) & " AND TCD=" & JISYFDW2(1, n) & " AND HCD=" & JISYFDW2(2, n), n + 1)

                        sql = ""
                        ' The UPDATE rewrites every column of the row that already has this
                        ' CHKKEY, resetting SEL to 0 and CDATE to today, so rerunning a year
                        ' replaces its earlier figures instead of adding rows.
                        sql = sql & "UPDATE JISY08F22B"
                        sql = sql & "   SET "
                        sql = sql & "NENDO = '" & wNDATE & "'"
                        sql = sql & ",TUKI = null"
                        sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD and DIV are written unquoted, so the padding from ToString("000")
                        ' and "00" is only textual and the database receives plain numbers such as
                        ' 5 and 0.
                        sql = sql & ",HCD = " & Val(JISYFDW2(2, n)).ToString("000")
                        sql = sql & ",DIV = 00"
                        sql = sql & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' J0151 is slot 78 scaled down by 10^8: a field of 150000000 is written as
                        ' 1.5.
                        sql = sql & ",J0151 = " & Val(JISYFDW2(78, n)) / 100000000
                        ' Groups 1 and 2 take eight values each (01 to 06, 08, 09) from slots 20
                        ' to 27 of records 02 and 04.
                        sql = sql & ",J1501 = " & Val(w1(20))
                        sql = sql & ",J1502 = " & Val(w1(21))
                        sql = sql & ",J1503 = " & Val(w1(22))
                        sql = sql & ",J1504 = " & Val(w1(23))
                        sql = sql & ",J1505 = " & Val(w1(24))
                        sql = sql & ",J1506 = " & Val(w1(25))
                        sql = sql & ",J1508 = " & Val(w1(26))
                        sql = sql & ",J1509 = " & Val(w1(27))
                        sql = sql & ",J2501 = " & Val(w2(20))
                        sql = sql & ",J2502 = " & Val(w2(21))
                        sql = sql & ",J2503 = " & Val(w2(22))
                        sql = sql & ",J2504 = " & Val(w2(23))
                        sql = sql & ",J2505 = " & Val(w2(24))
                        sql = sql & ",J2506 = " & Val(w2(25))
                        sql = sql & ",J2508 = " & Val(w2(26))
                        sql = sql & ",J2509 = " & Val(w2(27))
                        ' Groups 3 and 4 take seven values each (01 to 05, 08, 09) and start two
                        ' slots earlier, at 18 to 24 of records 06 and 08.
                        sql = sql & ",J3501 = " & Val(w3(18))
                        sql = sql & ",J3502 = " & Val(w3(19))
                        sql = sql & ",J3503 = " & Val(w3(20))
                        sql = sql & ",J3504 = " & Val(w3(21))
                        sql = sql & ",J3505 = " & Val(w3(22))
                        sql = sql & ",J3508 = " & Val(w3(23))
                        sql = sql & ",J3509 = " & Val(w3(24))
                        sql = sql & ",J4501 = " & Val(w4(18))
                        sql = sql & ",J4502 = " & Val(w4(19))
                        sql = sql & ",J4503 = " & Val(w4(20))
                        sql = sql & ",J4504 = " & Val(w4(21))
                        sql = sql & ",J4505 = " & Val(w4(22))
                        sql = sql & ",J4508 = " & Val(w4(23))
                        sql = sql & ",J4509 = " & Val(w4(24))
                        sql = sql & ",SEL = 0"
                        sql = sql & ",CDATE = '" & DateTime.Today & "'"
                        sql = sql & " WHERE "
                        sql = sql & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        ' The code treats the result of ExecuteSql5 as the number of rows updated;
                        ' zero or less means no row had this CHKKEY, so the same values are
                        ' inserted instead.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then

                            sql = ""
                            ' The column list and the Values list are in the same order, and each
                            ' value is built exactly as in the UPDATE, so a row looks the same
                            ' whichever statement created it.
                            sql = sql & "Insert Into JISY08F22B"
                            sql = sql & "  ("
                            sql = sql & "NENDO"
                            sql = sql & ",TUKI"
                            sql = sql & ",TCD"
                            sql = sql & ",HCD"
                            sql = sql & ",DIV"
                            sql = sql & ",CHKKEY"
                            sql = sql & ",J0151"
                            sql = sql & ",J1501"
                            sql = sql & ",J1502"
                            sql = sql & ",J1503"
                            sql = sql & ",J1504"
                            sql = sql & ",J1505"
                            sql = sql & ",J1506"
                            sql = sql & ",J1508"
                            sql = sql & ",J1509"
                            sql = sql & ",J2501"
                            sql = sql & ",J2502"
                            sql = sql & ",J2503"
                            sql = sql & ",J2504"
                            sql = sql & ",J2505"
                            sql = sql & ",J2506"
                            sql = sql & ",J2508"
                            sql = sql & ",J2509"
                            sql = sql & ",J3501"
                            sql = sql & ",J3502"
                            sql = sql & ",J3503"
                            sql = sql & ",J3504"
                            sql = sql & ",J3505"
                            sql = sql & ",J3508"
                            sql = sql & ",J3509"
                            sql = sql & ",J4501"
                            sql = sql & ",J4502"
                            sql = sql & ",J4503"
                            sql = sql & ",J4504"
                            sql = sql & ",J4505"
                            sql = sql & ",J4508"
                            sql = sql & ",J4509"
                            sql = sql & ",SEL"
                            sql = sql & ",CDATE"
                            sql = sql & ") Values  ("
                            sql = sql & " '" & wNDATE & "'"
                            sql = sql & ", null"
                            sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql = sql & "," & Val(JISYFDW2(2, n)).ToString("000")
                            sql = sql & "," & "00"
                            sql = sql & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            sql = sql & "," & Val(JISYFDW2(78, n)) / 100000000
                            sql = sql & "," & Val(w1(20))
                            sql = sql & "," & Val(w1(21))
                            sql = sql & "," & Val(w1(22))
                            sql = sql & "," & Val(w1(23))
                            sql = sql & "," & Val(w1(24))
                            sql = sql & "," & Val(w1(25))
                            sql = sql & "," & Val(w1(26))
                            sql = sql & "," & Val(w1(27))
                            sql = sql & "," & Val(w2(20))
                            sql = sql & "," & Val(w2(21))
                            sql = sql & "," & Val(w2(22))
                            sql = sql & "," & Val(w2(23))
                            sql = sql & "," & Val(w2(24))
                            sql = sql & "," & Val(w2(25))
                            sql = sql & "," & Val(w2(26))
                            sql = sql & "," & Val(w2(27))
                            sql = sql & "," & Val(w3(18))
                            sql = sql & "," & Val(w3(19))
                            sql = sql & "," & Val(w3(20))
                            sql = sql & "," & Val(w3(21))
                            sql = sql & "," & Val(w3(22))
                            sql = sql & "," & Val(w3(23))
                            sql = sql & "," & Val(w3(24))
                            sql = sql & "," & Val(w4(18))
                            sql = sql & "," & Val(w4(19))
                            sql = sql & "," & Val(w4(20))
                            sql = sql & "," & Val(w4(21))
                            sql = sql & "," & Val(w4(22))
                            sql = sql & "," & Val(w4(23))
                            sql = sql & "," & Val(w4(24))
                            sql = sql & "," & "0"
                            sql = sql & ", '" & DateTime.Today & "'"
                            sql = sql & ")"

                            ' The insert's result is not checked; a database error surfaces as an
                            ' exception handled below.
                            Dim wRET As Integer = CInt(dbj.ExecuteSql5(sql))
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The method name is prefixed to the message and the original kept as the inner
            ' exception. Rows written before the failure stay written, because each statement runs
            ' on its own.
            Throw New Exception("DJIY07026F13 " & ex.Message, ex)
        End Try

        ' Reached only when the loop ends without an exception, including when no record matched.
        DJIY07026F13 = True

    End Function

    '**　保険データ
    Function DJIY0702F01(ByVal gFILE As String) As Boolean

        ' Returns True when at least one record was loaded or the file holds none, and False when
        ' the file is missing or reading fails.
        DJIY0702F01 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False before JISYFDW2 is touched.
            If (File.Exists(gFILE)) = False Then
                DJIY0702F01 = False
                Exit Function
            End If

            Dim ARY1() As String
            Dim RDATA1 As String = ""

            Dim SR As StreamReader

            Dim sSR As String
            Dim sEncoding As Encoding

            ' Code page 932 is Shift_JIS; the file is decoded before slicing, so every offset
            ' below counts characters, not bytes.
            sEncoding = Encoding.GetEncoding(932)

            SR = New StreamReader(gFILE, sEncoding)

            ' The whole file is read at once and the reader is closed before any parsing.
            sSR = SR.ReadToEnd
            Dim l, f As Integer

            l = 0
            ' f counts the records written so far and starts at -1, so the first record lands at
            ' offset 0 past l.
            f = -1

            SR.Close()

            ' Lines are split on CRLF only; a file with bare LF endings stays one long line.
            ARY1 = Split(sSR, vbNewLine)

            ''**　最大数を調べる
            Dim m As Integer = 0
            ' The first pass counts type-01 lines so the array is sized with one ReDim. A
            ' non-empty line shorter than nine characters throws here while wKEEP is still -2, so
            ' the array is left as it was.
            For i As Integer = 0 To ARY1.Length - 1
                If ARY1(i) <> "" Then
                    Dim ARY11 As String = ARY1(i).Substring(7, 2)
                    If ARY11 = "01" Then m += 1
                End If
            Next
            ' A file with no type-01 lines counts as success with nothing added.
            If m = 0 Then
                DJIY0702F01 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then
                ' The array gets 201 field slots by m records. Records sit in the second dimension
                ' because ReDim Preserve can only grow the last one.
                ReDim JISYFDW2(200, m - 1)
                wKEEP = -1
                l = 0
            Else
                ' When appending, the existing record count becomes the offset l. Example: 5
                ' loaded and 3 new gives columns 0 to 7, the new records go to 5, 6 and 7, and
                ' wKEEP is 5.
                l = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + m)
                wKEEP = l
            End If

            For i As Integer = 0 To ARY1.Length - 1

                ' Empty lines are skipped, including the one a final CRLF leaves.
                If ARY1(i) = "" Then Continue For

                RDATA1 = ARY1(i)

                ' Only type-01 lines are stored, matching the first pass, so every new column gets
                ' filled.
                If RDATA1.Substring(7, 2) = "01" Then

                    f += 1
                    ' All 201 slots are cleared to "" first, so slots never set below, such as 7
                    ' and 79 to 200, read as empty rather than Nothing.
                    For k As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(k, f + l) = ""
                    Next

                    ' PadNameField runs before any slicing, so all offsets below apply to its
                    ' result, not to the raw line.
                    RDATA1 = PadNameField(RDATA1, sEncoding)
                    ' The identifying fields 0 to 6 have commas, both quote kinds and semicolons
                    ' stripped; the amount fields from slot 8 on are only trimmed.
                    JISYFDW2(0, f + l) = RDATA1.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '年度
                    JISYFDW2(1, f + l) = RDATA1.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")   'データ提出者
                    JISYFDW2(2, f + l) = RDATA1.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '保険者コード
                    JISYFDW2(3, f + l) = RDATA1.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")   'レコード識別
                    JISYFDW2(4, f + l) = RDATA1.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")   'レコード番号
                    JISYFDW2(5, f + l) = RDATA1.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")   'ワーク用
                    JISYFDW2(6, f + l) = RDATA1.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '保険者名
                    ' Characters 100 to 112 sit between the name and the first amount but go to
                    ' slot 78, after the amounts in 8 to 77; DJIY07026F13 reads this slot for
                    ' J0151.
                    JISYFDW2(78, f + l) = RDATA1.Substring(100, 13).TrimEnd()

                    ' Amount fields run back to back, mostly 13 wide with some 10 wide, so each
                    ' start is the previous start plus its width: 113 + 10 = 123. Changing one
                    ' width shifts every later offset.
                    JISYFDW2(8, f + l) = RDATA1.Substring(113, 10).TrimEnd() '1501 01　当該年度の年度末の前期高齢者交付金の額
                    JISYFDW2(9, f + l) = RDATA1.Substring(123, 13).TrimEnd()  '1501 02　精算額
                    JISYFDW2(10, f + l) = RDATA1.Substring(136, 13).TrimEnd()  '1501 03　医療費適正化特別事業交付金
                    JISYFDW2(11, f + l) = RDATA1.Substring(149, 13).TrimEnd()  '1501 04　保険者努力支援分
                    JISYFDW2(12, f + l) = RDATA1.Substring(162, 13).TrimEnd()  '1501 05　貯留金取崩額
                    JISYFDW2(13, f + l) = RDATA1.Substring(175, 13).TrimEnd() '1501 06　概算額
                    JISYFDW2(14, f + l) = RDATA1.Substring(188, 13).TrimEnd()  '1501 08　過年度精算額
                    JISYFDW2(15, f + l) = RDATA1.Substring(201, 13).TrimEnd()  '1501 09　過年度保険者努力支援分

                    JISYFDW2(16, f + l) = RDATA1.Substring(214, 13).TrimEnd()  '2501 01　当該年度の年度末の前期高齢者交付金の額
                    JISYFDW2(17, f + l) = RDATA1.Substring(227, 13).TrimEnd()   '2501 02　精算額
                    JISYFDW2(18, f + l) = RDATA1.Substring(240, 10).TrimEnd() '2501 04　保険者努力支援分
                    JISYFDW2(19, f + l) = RDATA1.Substring(250, 13).TrimEnd()  '2501 06　概算額
                    JISYFDW2(20, f + l) = RDATA1.Substring(263, 13).TrimEnd()  '2501 08　過年度精算額
                    JISYFDW2(21, f + l) = RDATA1.Substring(276, 13).TrimEnd()  '2501 09　過年度保険者努力支援分

                    JISYFDW2(22, f + l) = RDATA1.Substring(289, 13).TrimEnd()  '3501 01　当該年度の年度末の前期高齢者交付金の額
                    JISYFDW2(23, f + l) = RDATA1.Substring(302, 13).TrimEnd()  '3501 02　精算額
                    JISYFDW2(24, f + l) = RDATA1.Substring(315, 13).TrimEnd()  '3501 03　医療費適正化特別事業交付金
                    JISYFDW2(25, f + l) = RDATA1.Substring(328, 13).TrimEnd()  '3501 05　貯留金取崩額
                    JISYFDW2(26, f + l) = RDATA1.Substring(341, 13).TrimEnd()  '3501 06　概算額
                    JISYFDW2(27, f + l) = RDATA1.Substring(354, 13).TrimEnd() '3501 09　過年度保険者努力支援分

                    JISYFDW2(28, f + l) = RDATA1.Substring(367, 10).TrimEnd()  '4501 01　当該年度の年度末の前期高齢者交付金の額
                    JISYFDW2(29, f + l) = RDATA1.Substring(377, 13).TrimEnd()  '4501 02　精算額
                    JISYFDW2(30, f + l) = RDATA1.Substring(390, 13).TrimEnd()  '4501 03　医療費適正化特別事業交付金
                    JISYFDW2(31, f + l) = RDATA1.Substring(403, 13).TrimEnd()  '4501 05　貯留金取崩額
                    JISYFDW2(32, f + l) = RDATA1.Substring(416, 13).TrimEnd()  '4501 06　概算額
                    JISYFDW2(33, f + l) = RDATA1.Substring(429, 13).TrimEnd()   '4501 07　 当該年度の年度末財政安定化事業交付金額内訳(3)，(4)に充当された額
                    JISYFDW2(34, f + l) = RDATA1.Substring(442, 13).TrimEnd()   '4501 08　当該年度の年度末財政安定化基金交付金（貸付分）額内訳(3),(4)に充当された額
                    JISYFDW2(35, f + l) = RDATA1.Substring(455, 13).TrimEnd()   '4501 09　過年度保険者努力支援分

                    JISYFDW2(36, f + l) = RDATA1.Substring(468, 13).TrimEnd()  '1501 17　国依存額（円単位調整後）
                    JISYFDW2(37, f + l) = RDATA1.Substring(481, 13).TrimEnd()   '1501 18　調整額
                    JISYFDW2(38, f + l) = RDATA1.Substring(494, 10).TrimEnd()   '2501 17　国依存額（円単位調整後）
                    JISYFDW2(39, f + l) = RDATA1.Substring(504, 13).TrimEnd()   '2501 18　調整額
                    JISYFDW2(40, f + l) = RDATA1.Substring(517, 13).TrimEnd()   '3501 17　国依存額（円単位調整後）
                    JISYFDW2(41, f + l) = RDATA1.Substring(530, 13).TrimEnd()   '3501 18　調整額
                    JISYFDW2(42, f + l) = RDATA1.Substring(543, 13).TrimEnd()   '4501 17　国依存額（円単位調整後）
                    JISYFDW2(43, f + l) = RDATA1.Substring(556, 13).TrimEnd()   '4501 18　調整額
                    JISYFDW2(44, f + l) = RDATA1.Substring(569, 13).TrimEnd()   '事務費拠出金（３月分)（円単位調整後）
                    JISYFDW2(45, f + l) = RDATA1.Substring(582, 13).TrimEnd()   '事務費拠出金（３月分)（円単位調整後）
                    JISYFDW2(46, f + l) = RDATA1.Substring(595, 13).TrimEnd()   '事務費拠出金（３月分)（円単位調整後）
                    JISYFDW2(47, f + l) = RDATA1.Substring(608, 13).TrimEnd()   '事務費拠出金（３月分)（円単位調整後）

                    JISYFDW2(48, f + l) = RDATA1.Substring(621, 10).TrimEnd()  '2501 14　前期交付金差額分（国保組合分）
                    JISYFDW2(49, f + l) = RDATA1.Substring(631, 13).TrimEnd()  '2501 15　療養給付費等交付金非該当保険者収入額
                    JISYFDW2(50, f + l) = RDATA1.Substring(644, 13).TrimEnd()  '2501 16　精算額及び過年度保険者努力支援分（国保組合分）
                    JISYFDW2(51, f + l) = RDATA1.Substring(657, 13).TrimEnd()  '2501 19　概算額に対する前期交付金（国保組合分概算額）

                    JISYFDW2(52, f + l) = RDATA1.Substring(670, 13).TrimEnd()  '2501 23　概算額負担金２分の１仮負担額（※全国健康保険協会管掌健康保険負担金）
                    JISYFDW2(53, f + l) = RDATA1.Substring(683, 13).TrimEnd()  '2501 24　精算額に係る負担金の２分の１仮負担額（※全国健康保険協会管掌健康保険）
                    JISYFDW2(54, f + l) = RDATA1.Substring(696, 13).TrimEnd()  '2501 25　過年度保険者努力支援分に係る負担金の２分の１仮負担額（※全国健康保険協会管掌健康保険）
                    JISYFDW2(55, f + l) = RDATA1.Substring(709, 13).TrimEnd()  '2501 26　組合負担額
                    JISYFDW2(56, f + l) = RDATA1.Substring(722, 13).TrimEnd()  '2501 27　概算額に係る負担金の２分の１仮負担額（※健保組合）
                    JISYFDW2(57, f + l) = RDATA1.Substring(735, 13).TrimEnd()  '2501 28　精算額に係る負担金の２分の１仮負担額（※健保組合）
                    JISYFDW2(58, f + l) = RDATA1.Substring(748, 10).TrimEnd()  '2501 29　過年度保険者努力支援分３月分
                    JISYFDW2(59, f + l) = RDATA1.Substring(758, 13).TrimEnd()  '2501 30　組合負担額３月分
                    JISYFDW2(60, f + l) = RDATA1.Substring(771, 13).TrimEnd()  '2501 31　概算額負担金２分の１仮負担額（※健保事業主協会）
                    JISYFDW2(61, f + l) = RDATA1.Substring(784, 13).TrimEnd()  '2501 32　精算額に係る負担金の２分の１仮負担額（※健保事業主協会）

                    JISYFDW2(62, f + l) = RDATA1.Substring(797, 13).TrimEnd()  '4501 10　概算額負担金２分の１仮負担額（※全国健康保険協会管掌健康保険）
                    JISYFDW2(63, f + l) = RDATA1.Substring(810, 13).TrimEnd()  '4501 11　精算額に係る負担金の２分の１仮負担額（※全国健康保険協会管掌健康保険）
                    JISYFDW2(64, f + l) = RDATA1.Substring(823, 13).TrimEnd()  '4501 12　過年度保険者努力支援分に係る負担金の２分の１仮負担額（※全国健康保険協会管掌健康保険）
                    JISYFDW2(65, f + l) = RDATA1.Substring(836, 13).TrimEnd()  '4501 13　１７～２０歳の組合員に係る医療費等負担額（※共済）
                    JISYFDW2(66, f + l) = RDATA1.Substring(849, 13).TrimEnd()  '4501 14　基金負担額（※共済）
                    JISYFDW2(67, f + l) = RDATA1.Substring(862, 13).TrimEnd()  '4501 15　精算額及び過年度保険者努力支援分（※共済）（１７～２０歳の組合員に係る医療費等負担額全額）
                    JISYFDW2(68, f + l) = RDATA1.Substring(875, 10).TrimEnd()  '4501 16　過年度保険者努力支援分３月分
                    JISYFDW2(69, f + l) = RDATA1.Substring(885, 13).TrimEnd()  '4501 20　概算額負担金２分の１仮負担額（※健保事業主協会）
                    JISYFDW2(70, f + l) = RDATA1.Substring(898, 13).TrimEnd()  '4501 21　精算額に係る負担金の２分の１仮負担額（※健保事業主協会）
                    JISYFDW2(71, f + l) = RDATA1.Substring(911, 13).TrimEnd()  '4501 22　概算額不足分
                    JISYFDW2(72, f + l) = RDATA1.Substring(924, 13).TrimEnd()  '4501 23　前期高齢移転分
                    JISYFDW2(73, f + l) = RDATA1.Substring(937, 13).TrimEnd()  '4501 24　納付額
                    JISYFDW2(74, f + l) = RDATA1.Substring(950, 13).TrimEnd()  '4501 25　保険者努力支援分
                    JISYFDW2(75, f + l) = RDATA1.Substring(963, 13).TrimEnd()  '4501 26　保険者努力支援分
                    JISYFDW2(76, f + l) = RDATA1.Substring(976, 13).TrimEnd()  '4501 25　保険者の確定額
                    ' The last field ends at 1002, so every type-01 line must be at least that
                    ' long after PadNameField, or Substring throws and the whole load is undone.
                    JISYFDW2(77, f + l) = RDATA1.Substring(989, 13).TrimEnd()  '4501 26　保険者が負担する額
                End If
            Next
            ' f + 1 is the number of records stored, so this is True whenever at least one type-01
            ' line was parsed.
            If f >= 0 Then DJIY0702F01 = True

        Catch ex As Exception
            ' Any exception, including one from a short line, is swallowed and reported only
            ' as False, and JISYFDW2 is put back as it was before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Only the appended columns are dropped; the records loaded before this call keep
                ' their contents.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0702F01 = False
        Finally

        End Try

    End Function


End Class
