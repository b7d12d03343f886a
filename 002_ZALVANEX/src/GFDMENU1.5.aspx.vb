' Exports monthly report data for the chosen period and for the TCD/HCD codes, as a downloadable
' file. 出力市町村 resets the shared FPDCLASSg buffers and opens the database. It then calls FPData's
' numbered methods for each checked report table (A, B, C, E, F). Their results are read back from
' FPData.ary, keys0–keys5 and DCNT. The records are sorted by a composite key and written to a
' timestamped work file, either as raw fixed-width lines or as 28-column quoted CSV built from the
' SRTWK layout in FPData.FDWFLD. When compression or network reporting is selected, the file is
' packed with LHA32.EXE into a .lzh archive that replaces it. Finally the outcome is logged, the
' database is disconnected, and the download name and path are published through DWNAME, DWPATH
' and the session.
Imports System.Web.UI
Imports CLASSLIB
Imports System.DBNull
Imports System.IO
Imports System.Text

Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 出力処理（関数）
    ''' </summary>
    Private Function 出力市町村() As Boolean
        ' Chooses the log message at the end: 1 logs a normal export, 2 logs data judged unsuited
        ' to reporting.
        Dim KenFlag As Integer = 0
        Dim Tcd As String = ""
        Dim Hcd As String = ""
        Dim fStr As String
        Dim fStr1 As String
        Dim tStr As String
        Dim L_TAISYOKU As New ClsCommon
        Dim GanData As New GanClass
        Dim FPData As New FPDCLASSg
        Dim dbConnect As Boolean = False
        Dim tran_flg As Boolean = False
        ' Declared outside the Try so that Finally can close it on every exit path, including
        ' exceptions raised while writing.
        Dim sWrite As StreamWriter = Nothing
        '2020/06/16 月報A表・C表など2件同時押すとエラー発生
        出力市町村 = False

        Dim WorkDir As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' Tcd and Hcd are still empty at this point, so both names carry only the date, the time
        ' and the milliseconds. The millisecond stamp gives concurrent requests separate names.
        ' SkipFileName starts with "/" and is appended straight to the folder path.
        Dim SkipFileName As String = "/DATA_" & Tcd & Hcd & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")
        ' Used as a per-request subfolder under WorkPath; the work file, the DATA copy and the
        ' archive are all created inside it.
        Dim DownFileName As String = "OUT_" & Tcd & Hcd & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")

        Try
            ' Val turns non-numeric text into 0 instead of throwing, and the format pads the
            ' number, so "7" becomes "07" and an HCD of "12" becomes "012".
            Tcd = Val(Me.TCD.Text).ToString("00")
            Hcd = Val(Me.HCD.Text).ToString("000")

            ' CreateDirectory does nothing if the folder already exists, so a repeated stamp does
            ' not fail here.
            System.IO.Directory.CreateDirectory(WorkDir & "\" & DownFileName)

            ' An HCD of blank or 0 formats to "000" and is turned into an empty Hcd, which every
            ' FPData call receives as "no insurer code".
            If Hcd = "000" Then
                Hcd = ""
            End If
            ' Appending "/01" makes fStr and tStr first-of-month strings; the later Date.Parse
            ' calls and the cutoff comparison rely on this form.
            fStr = 開始年月.Text & "/01"                       '2009/02/01
            tStr = 終了年月.Text & "/01"

            ' dTSki is used only in the KenFlag condition further down.
            Dim dTSki As Integer = YOUSIKI_SU()
            fStr = 開始年月.Text & "/01"                       '2009/02/01
            tStr = 終了年月.Text & "/01"

            ' When 保険者2 is checked, Hcd is cleared even if a code was entered.
            If 保険者2.Checked = True Then
                Hcd = ""
            End If
            '-------------------------------------------------------------------------------------------
            FPData.DCNT = 0
            ' Resets the counter and the record and key arrays to a single slot before any table
            ' method runs, so records from an earlier call on this object are not mixed in.
            ReDim FPData.ary(0)
            ReDim Preserve FPData.keys0(0)
            ReDim Preserve FPData.keys1(0)
            ReDim Preserve FPData.keys2(0)
            ReDim Preserve FPData.keys3(0)
            ReDim Preserve FPData.keys4(0)
            ReDim Preserve FPData.keys5(0)

            ' dbConnect is set right after connecting so that Finally disconnects on every later
            ' exit.
            FPData.db.Connect("kokuho", "kokuho", "kokuho", -1)
            dbConnect = True

            ' Each table section calls its numbered methods in order with the same period and
            ' codes; the order only affects insertion order, because all records are sorted by key
            ' later.
            If 月報Ａ表.Checked = True Then
                FPData.DGAOS01(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS02(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS03(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS04(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS05(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS06(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS07(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS08(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS09(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS10(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS11(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS12(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS13(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS14(fStr, tStr, Tcd, Hcd)
                FPData.DGAOS15(fStr, tStr, Tcd, Hcd)
            End If

            If 月報Ｂ表.Checked = True Then
                ' The B table is skipped only when 運用 is not "1" and Hcd is empty.
                If 運用.Value = "1" Or (運用.Value <> "1" And Hcd <> "") Then
                    FPData.DGBOS01(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS02(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS03(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS04(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS05(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS06(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS07(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS08(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS09(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS10(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS11(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS12(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS13(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS14(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS15(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS16(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS17(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS18(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS19(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS20(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS21(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS22(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS23(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS24(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS25(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS26(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS27(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS28(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS29(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS30(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS31(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS32(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS33(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS34(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS35(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS36(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS37(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS38(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS39(fStr, tStr, Tcd, Hcd)
                    FPData.DGBOS40(fStr, tStr, Tcd, Hcd)
                End If
            End If
            If 月報Ｃ表.Checked = True Then
                FPData.DGCOS01(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS02(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS03(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS04(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS05(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS06(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS07(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS08(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS09(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS10(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS11(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS12(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS13(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS14(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS15(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS16(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS17(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS18(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS19(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS20(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS21(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS22(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS23(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS24(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS25(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS26(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS27(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS28(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS29(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS30(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS31(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS32(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS33(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS34(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS35(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS36(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS37(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS38(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS39(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS40(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS41(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS42(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS43(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS44(fStr, tStr, Tcd, Hcd)
                FPData.DGCOS45(fStr, tStr, Tcd, Hcd)
            End If

            If 月報Ｄ表.Checked = True Then
            End If

            ' fStr is compared as text; for zero-padded yyyy/MM/dd strings this matches date
            ' order, so the E table is produced only when the start month is before the cutoff.
            ' tStr is not checked.
            If 月報Ｅ表.Checked = True And fStr < "2026/04/01" Then
                If 状況2.Checked = True Then
                    FPData.DGEOS01(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS02(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS03(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS04(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS05(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS06(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS07(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS08(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS09(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS10(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS11(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS12(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS13(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS14(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS15(fStr, tStr, Tcd, Hcd)
                Else
                    ' Without 状況2, items 02–06 and 09–13 use the _A methods, while 01, 07, 08, 14
                    ' and 15 are the same calls as in the 状況2 branch.
                    FPData.DGEOS01(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS02_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS03_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS04_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS05_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS06_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS07(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS08(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS09_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS10_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS11_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS12_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS13_A(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS14(fStr, tStr, Tcd, Hcd)
                    FPData.DGEOS15(fStr, tStr, Tcd, Hcd)
                End If
            End If

            ' The F table uses the same start-month cutoff as the E table.
            If 月報Ｆ表.Checked = True And fStr < "2026/04/01" Then
                FPData.DGFOS01(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS02(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS03(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS04(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS05(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS06(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS07(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS08(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS09(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS10(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS11(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS12(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS13(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS14(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS15(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS16(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS17(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS18(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS19(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS20(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS21(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS22(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS23(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS24(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS25(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS26(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS27(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS28(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS29(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS30(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS31(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS32(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS33(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS34(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS35(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS36(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS37(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS38(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS39(fStr, tStr, Tcd, Hcd)
                FPData.DGFOS40(fStr, tStr, Tcd, Hcd)
            End If

            ' When no table produced records, the message and MSG_KBN "1" are returned to the page
            ' and the function returns False. No work file is created, and Finally disconnects.
            If FPData.DCNT = 0 Then
                MSG_STR.Value = "出力するデータがありません。" & vbCrLf & vbCrLf &
                                "再度やり直して下さい。"

                MSG_KBN.Value = "1"
                出力市町村 = False
                Exit Function
            End If
            ' ダウンロード用ファイルオープン
            Dim strFileName As String = "DATA"
            ' Both output forms are written in code page 932. Any reader of the downloaded file
            ' must use that same encoding.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' False means an existing file with this name is overwritten rather than appended to.
            sWrite = New StreamWriter(WorkDir & "\" & DownFileName & SkipFileName, False, enc)
            '頭キーKEY0を生成
            Dim i As Integer
            ' Records occupy indexes 1 to DCNT. The sort key is keys0 + keys1 + characters 2–5 of
            ' the record + keys2 through keys5. For example, keys0 "A", keys1 "B" and a record
            ' starting "xx1234" give "AB1234", followed by keys2–keys5.
            For i = 1 To FPData.DCNT
                FPData.keys0(i) = FPData.keys0(i) & FPData.keys1(i)
                FPData.keys0(i) = FPData.keys0(i) & FPData.ary(i).Substring(2, 4)
                FPData.keys0(i) = FPData.keys0(i) & FPData.keys2(i)
                FPData.keys0(i) = FPData.keys0(i) & FPData.keys3(i)
                FPData.keys0(i) = FPData.keys0(i) & FPData.keys4(i)
                FPData.keys0(i) = FPData.keys0(i) & FPData.keys5(i)
            Next
            ' Sorting with the key array as the first argument reorders ary in step with keys0, so
            ' records come out in key order under the default string comparison.
            Array.Sort(FPData.keys0, FPData.ary)
            ' Fixed-width form: each sorted record is written unchanged as one line.
            If 形式1.Checked = True Then
                For i = 1 To FPData.DCNT
                    sWrite.WriteLine(FPData.ary(i))
                Next
            Else
                strFileName = "DATA.CSV"

                ' WORK_SET fills FDWFLD, the layout table that is scanned below for the SRTWK row.
                FPData.WORK_SET()

                Dim lsELM As String() = Nothing
                Dim lsLEN As String() = Nothing
                Dim asItems As String()
                '項目名変換方法
                asItems = {"NENDO", "TUKI", "TCD", "HCD", "KIND", "SEQ", "YMKIND", "SPARE1", "SPARE2", "SPARE3", "DATA1", "DATA2", "DATA3", "DATA4", "DATA5", "DATA6", "DATA7", "DATA8", "DATA9", "DATA10", "DATA11", "DATA12", "DATA13", "DATA14", "DATA15"}
                Dim sitems(24) As Integer
                ' Scans FDWFLD until it reaches an empty name or the SRTWK row. Column 1 of that
                ' row lists the field names and column 4 their widths, both comma-separated.
                ' sitems(idx) receives the position of asItems(idx) in that list; a name that is
                ' not found leaves 0, so that CSV column repeats field 0.
                For i = 0 To FPData.FDWFLD.GetLength(0) - 1
                    If FPData.FDWFLD(i, 0) = "" Then Exit For
                    If FPData.FDWFLD(i, 0) = "SRTWK" Then
                        lsELM = Split(FPData.FDWFLD(i, 1), ",")
                        lsLEN = Split(FPData.FDWFLD(i, 4), ",")
                        Dim idx As Integer
                        For idx = 0 To 24
                            Dim i2 As Integer
                            For i2 = 0 To lsELM.Length - 1
                                If asItems(idx) = lsELM(i2) Then
                                    sitems(idx) = i2
                                    Exit For
                                End If
                            Next
                        Next
                        ' Only the first SRTWK row is used.
                        Exit For
                    End If
                Next
                ' If no SRTWK row exists, lsLEN stays Nothing, so Integer.Parse below throws and
                ' the export ends in the Catch message.
                For i = 1 To FPData.DCNT
                    '取得したデータをCSV項目に分割する
                    Dim asELM(28) As String
                    Dim lp As Integer = 0
                    Dim n As Integer = 0
                    Do
                        ' Cuts the record into 28 consecutive fixed-width fields. lsLEN needs at
                        ' least 28 widths and the record must be long enough, otherwise Substring
                        ' throws. For example, widths 4,2,… take the first 4 characters and then
                        ' the next 2.
                        asELM(n) = FPData.ary(i).Substring(lp, Integer.Parse(lsLEN(n)))
                        lp += Integer.Parse(lsLEN(n))
                        n += 1
                    Loop Until n > 27

                    'カンマ編集
                    Dim WORK As String = ""
                    n = 0
                    Do
                        If n > 0 Then WORK &= ","
                        ' Columns 7, 8 and 10 onward (SPARE1, SPARE2, DATA1–DATA15) are normalised
                        ' as numbers. A value of thirteen zeros becomes "0", and leading zeros are
                        ' dropped while a minus sign is kept: "000123" becomes "123" and "-00045"
                        ' becomes "-45".
                        Select Case n
                            Case 7, 8, Is >= 10
                                If asELM(sitems(n)).Trim = "0000000000000" Then
                                    asELM(sitems(n)) = "0"
                                End If
                                If asELM(sitems(n)).Trim = "0" Then
                                    asELM(sitems(n)) = "0"
                                End If
                                If asELM(sitems(n)).Length > 1 Then
                                    Dim ms As String = asELM(sitems(n)).Substring(0, 1)
                                    If ms = "0" Or ms = "-" Then
                                        Dim ii As Integer
                                        For ii = 1 To asELM(sitems(n)).Length - 1
                                            If asELM(sitems(n)).Substring(ii, 1) <> "0" Then
                                                If ms = "-" Then
                                                    asELM(sitems(n)) = ms & asELM(sitems(n)).Substring(ii, asELM(sitems(n)).Length - ii)
                                                Else
                                                    asELM(sitems(n)) = asELM(sitems(n)).Substring(ii, asELM(sitems(n)).Length - ii)
                                                End If
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                        End Select
                        ' sitems maps output column n to its field in the record, so the CSV order
                        ' follows asItems rather than the record layout.
                        WORK &= """" & asELM(sitems(n)) & """"
                        ' Three empty quoted columns are inserted after column 6 (YMKIND), so each
                        ' line holds 25 mapped plus 3 empty columns, 28 in total.
                        If n = 6 Then
                            WORK &= ","""""
                            WORK &= ","""""
                            WORK &= ","""""
                        End If
                        n += 1
                    Loop Until n > 24

                    WORK = WORK

                    sWrite.WriteLine(WORK)
                Next
            End If
            ' The writer is closed here so the file is flushed and unlocked before it is copied or
            ' packed below.
            sWrite.Close()
            ' 状態確認
            If 圧縮ファイル.Checked = False And ﾈｯﾄﾜｰｸ報告.Checked = False Then
                If 形式1.Checked = True Then
                    ' Without compression or network reporting, the export is logged as normal
                    ' only if all of these hold: fixed-width form, 保険者1 checked, a single month,
                    ' Hcd 1–299 with dTSki 6 or Hcd 300–887 with dTSki 4, and ﾌﾛｯﾋﾟｨF "1". Every
                    ' other case logs 2.
                    If 保険者1.Checked = True And 開始年月.Text = 終了年月.Text And ((Val(Hcd) >= 1 And Val(Hcd) <= 299 And dTSki = 6) Or (Val(Hcd) >= 300 And Val(Hcd) <= 887 And dTSki = 4)) And ﾌﾛｯﾋﾟｨF.Value = "1" Then
                        KenFlag = 1
                    Else
                        KenFlag = 2
                    End If
                Else
                    KenFlag = 2
                End If
            End If
            If 圧縮ファイル.Checked = True Or ﾈｯﾄﾜｰｸ報告.Checked = True Then
                ' vbyを連結する
                Dim F連結 As String = TEISEI_OUT(WorkDir & "\" & DownFileName, FPData.db)
                If 開始年月.Text = 終了年月.Text Then
                    ' Archive name: "dg", Tcd as 2 digits, Hcd as 3 digits (an empty Hcd gives
                    ' "000" through Val), the start yyyyMM, and the end yyyyMM only for a range.
                    ' For example, Tcd "05" and Hcd "012" over a single month give "dg05012" +
                    ' yyyyMM + ".lzh".
                    fStr1 = "dg" & Integer.Parse(Tcd).ToString("00") & Val(Hcd).ToString("000") & Date.Parse(fStr).ToString("yyyyMM") & ".lzh"
                Else
                    fStr1 = "dg" & Integer.Parse(Tcd).ToString("00") & Val(Hcd).ToString("000") & Date.Parse(fStr).ToString("yyyyMM") & Date.Parse(tStr).ToString("yyyyMM") & ".lzh"
                End If

                strFileName = fStr1
                ' The stamped work file is copied to the fixed name DATA, so the archive entry is
                ' called DATA whatever the timestamp was.
                File.Copy(WorkDir & "\" & DownFileName & SkipFileName, WorkDir & "\" & DownFileName & "/DATA", True)

                ' lzh作成処理を行う
                Dim ohule As String = """a"""
                Dim n_option = """ -r1 -jp0 -c1 -m1 -n1"""
                Dim tmp_path = """" & WorkDir & "\" & DownFileName & "\" & fStr1 & """"
                Dim files = ""
                If F連結 <> "" Then
                    files = """" & WorkDir & "\" & DownFileName & "\DATA"" """ & WorkDir & "\" & DownFileName & "\" & F連結 & """"
                Else
                    files = """" & WorkDir & "\" & DownFileName & "\DATA"""
                End If
                Dim PS As System.Diagnostics.Process
                ' Runs LHA32.EXE from the site's bin folder with quoted paths and blocks the
                ' request until it exits; only exit code 0 is treated as success.
                PS = System.Diagnostics.Process.Start(System.Web.HttpContext.Current.Server.MapPath("./") & "/bin/LHA32.EXE", ohule & " " & n_option & " " & tmp_path & " " & files)
                PS.WaitForExit()
                Dim ret As Long = PS.ExitCode
                PS.Dispose()
                ' The work file, its DATA copy and any TEISEI_OUT file are deleted whether or not
                ' packing succeeded.
                File.Delete(WorkDir & "\" & DownFileName & SkipFileName)
                File.Delete(WorkDir & "\" & DownFileName & "/DATA")
                If F連結 <> "" Then
                    File.Delete(WorkDir & "\" & DownFileName & "\" & F連結)
                End If
                ' A fresh stamp names the archive copy, so DWPATH (folder + SkipFileName) now
                ' points at the archive; the text work file is already gone.
                SkipFileName = "/DATA_" & Tcd & Hcd & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")

                If ret = 0 Then File.Copy(WorkDir & "\" & DownFileName & "/" & fStr1, WorkDir & "\" & DownFileName & "\" & SkipFileName, True)
                ' The archive under its dg name is removed, leaving only the stamped copy; DWNAME
                ' still offers the dg name for download.
                File.Delete(WorkDir & "\" & DownFileName & "\" & fStr1)
                ' On a packing failure, the message is built from ErrorMessage_Unlha32 and the
                ' function returns False; Finally disconnects.
                If ret <> 0 Then
                    MSG_STR.Value = "ファイルの圧縮に失敗しました。" & "ERR:" & ErrorMessage_Unlha32(ret)
                    MSG_KBN.Value = "1"
                    出力市町村 = False
                    Exit Function
                End If
                ' A successful archive is always logged as a normal export, replacing the earlier
                ' KenFlag decision.
                KenFlag = 1
            End If

            ' Each log entry records the user, the period, HNAME and the outcome text chosen by
            ' KenFlag.
            If KenFlag = 1 Then L_TAISYOKU.Log_Put(userid.Value, fStr, tStr, HNAME.Text, "事業月報", "データ出力処理（正常終了）", "")
            If KenFlag = 2 Then L_TAISYOKU.Log_Put(userid.Value, fStr, tStr, HNAME.Text, "事業月報", "データ出力処理（報告に適していないデータ）", "")
            If KenFlag = 3 Then L_TAISYOKU.Log_Put(userid.Value, fStr, tStr, HNAME.Text, "事業月報", "データ出力処理（失敗）", "")
            ' dbConnect is cleared before disconnecting so that Finally does not disconnect a
            ' second time.
            If dbConnect = True Then
                dbConnect = False
                FPData.db.Disconnect()
            End If
            ' DWNAME is the name shown to the user ("DATA", "DATA.CSV" or the .lzh name), while
            ' DWPATH is the stamped file on disk. The path is also kept in Session under
            ' GFDMENU1_DWPATH so a later request can read it.
            DWNAME.Value = strFileName
            DWPATH.Value = WorkDir & "\" & DownFileName & SkipFileName
            Session.Item("GFDMENU1_DWPATH") = DWPATH.Value

            If dbConnect = True Then
                dbConnect = False
                FPData.db.Disconnect()
            End If

            出力市町村 = True

        Catch ex As Exception
            If tran_flg = True Then
                tran_flg = False
                FPData.db.RollbackTransaction()
            End If
            If 入出1.Checked Then
            End If
            If 入出2.Checked Then
            End If
            ' For any exception the message is shown with MSG_KBN "1" and the function's result
            ' stays False. Finally then closes the writer and disconnects if still connected.
            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"
            Exit Function
        Finally
            If sWrite IsNot Nothing Then
                sWrite.Close()
            End If
            If dbConnect = True Then
                FPData.db.Disconnect()
            End If
        End Try
    End Function
End Class
