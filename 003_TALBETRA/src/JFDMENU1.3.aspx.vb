' Extracts compressed archives in two steps that the page drives through the 処理 field. LHA_UN01
' builds the list of archives and stores it under the session key 事FMENU1R. When 運用 is "1" the
' list comes from the uploaded file in session; when it is "2" it comes from the ﾈｯﾄﾜｰｸＦ table.
' LHA_UN02 reads that state, extracts each archive (.lzh with bin/LHA32.EXE, .zip with ZipFile)
' under WorkPath and merges every archive's files into the folder of the first one, appending
' same-named files. It stops after LHA_MAX extractions and saves its position, so repeated calls
' resume until 処理 becomes "読込処理".
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Configuration

Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page

#Region "LHA解凍処理"
    ''' <summary>
    ''' LHA解凍ファイル情報の作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LHA_UN01() As Boolean
        Dim strScript As String = ""
        Dim rdFPDOdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dt As New FPDCLASSjH30
        Dim i As Integer = 0
        Dim pFold As String = ConfigurationManager.AppSettings("WorkPath")
        Dim pPath As String = ConfigurationManager.AppSettings("UpPath")

        LHA_UN01 = False

        Me.MSG_STR.Value = ""

        ' The database name is "kokuho" unless the session holds a DSN value, which then replaces
        ' it.
        Dim strDb As String = "kokuho"
        If Not (Session.Item("DSN") Is Nothing) Then
            strDb = CType(Session("DSN"), String)
        End If
        dt.Open(strDb)

        Try

            ' When 運用 is "1" and no uploaded file is in session, the function returns False
            ' without setting any message.
            If Session("事FMENU1_FILE") Is Nothing And Me.運用.Value = "1" Then
                '2020/04/16 該当するファイルの存在チェックを行う
                LHA_UN01 = False
                GoTo LHA_UN01_EXIT
            End If
            Call ky.FMENU1R.Initialize()

            If Not (Session("事FMENU1_FILE") Is Nothing) Then
                ' The uploaded file array is taken out of session and removed at once, so a later
                ' postback cannot pick up the same upload again.
                ky.FMENU1R.UPFILE = CType(Session("事FMENU1_FILE"), cls共有.tag_FILE())
                Call Session.Remove("事FMENU1_FILE")
            End If

            ' For an upload there is one entry: i is set to 1 so the empty-list check below
            ' passes, and NETWK_SV(0) takes UPFILE(0).MOTO as its archive name.
            If Me.運用.Value = "1" Then
                '2020/04/16 該当するファイルの存在チェックを行う
                i = 1
                ReDim ky.FMENU1R.NETWK_SV(0)
                ky.FMENU1R.NETWK_SV(0).圧縮ファイル = ky.FMENU1R.UPFILE(0).MOTO
                ky.FMENU1R.NETWK_SV(0).読込Ｆ = "1"
            End If

            If Me.運用.Value = "2" Then
                'ヘッダレコードの作成
                '/*********************************/
                strScript = strScript & "SELECT * FROM ﾈｯﾄﾜｰｸＦ"
                ' Val turns TCD_SV into a number, so non-numeric text becomes 0; single quotes in
                ' the year are doubled before they go into the SQL text.
                strScript = strScript & " WHERE TCD = " & CStr(Val(Me.TCD_SV.Value))
                strScript = strScript & " AND HCD >= 1 AND HCD <= 887"
                strScript = strScript & " AND NENDO = '" & Me.年度_SV.Value.Replace("'", "''") & "'"
                strScript = strScript & " AND DIV='J'"
                strScript = strScript & " AND 読込Ｆ = 1"
                strScript = strScript & " ORDER BY HCD ASC"
                rdFPDOdbcReader = CType(dt.dbj.ExecuteSql2(strScript), Odbc.OdbcDataReader)
                ' If no rows match, a message is shown, 処理 is cleared so no further step runs, and
                ' the function returns False.
                If rdFPDOdbcReader.HasRows = False Then
                    Me.MSG_STR.Value = "保険者を選択して下さい。"
                    Me.MSG_KBN.Value = "1"
                    Me.処理.Value = ""
                    LHA_UN01 = False
                    GoTo LHA_UN01_EXIT
                End If

                While rdFPDOdbcReader.Read()
                    ' Rows whose 圧縮ファイル is empty are skipped, and i counts only the rows that are
                    ' accepted.
                    If rdFPDOdbcReader("圧縮ファイル") <> "" AndAlso rdFPDOdbcReader("読込Ｆ") = "1" Then
                        i = i + 1

                        ' ReDim Preserve to index i leaves i+1 elements with slot i-1 filled, so
                        ' one empty slot always trails. After two rows the arrays have length 3
                        ' with slot 2 empty. LHA_UN02 skips that slot through its 圧縮ファイル <> ""
                        ' test.
                        ReDim Preserve ky.FMENU1R.UPFILE(i)
                        ReDim Preserve ky.FMENU1R.NETWK_SV(i)
                        If Me.運用.Value = "1" Then

                            ky.FMENU1R.UPFILE(i - 1).PATH = pFold
                        Else

                            ky.FMENU1R.UPFILE(i - 1).PATH = pPath
                        End If

                        ky.FMENU1R.UPFILE(i - 1).FNAME = CStr(rdFPDOdbcReader("圧縮ファイル"))
                        ky.FMENU1R.NETWK_SV(i - 1).圧縮ファイル = CStr(rdFPDOdbcReader("圧縮ファイル"))
                        ky.FMENU1R.NETWK_SV(i - 1).読込Ｆ = CStr(rdFPDOdbcReader("読込Ｆ"))
                    End If
                End While
                rdFPDOdbcReader.Close()
                rdFPDOdbcReader.Dispose()
                '/*********************************/
            End If


            ' If i is still 0, no archive was found.
            If i = 0 Then
                Me.MSG_STR.Value = "保険者の選択を行ってください。"
                Me.MSG_KBN.Value = "1"
                Me.処理.Value = ""
                Me.実行中.Hide()
                LHA_UN01 = False
                GoTo LHA_UN01_EXIT
            End If

            ' Existing 事FMENU1R state means an extraction is still in progress, so a second one is
            ' refused.
            If Not (Session("事FMENU1R") Is Nothing) Then
                Me.MSG_STR.Value = "LHA解凍エラー"
                Me.MSG_KBN.Value = "1"
                Me.処理.Value = ""
                Me.実行中.Hide()
                LHA_UN01 = False
                GoTo LHA_UN01_EXIT
            End If

            ' KILLBUF, IN_CNT and ST are reset, so LHA_UN02 starts at entry 0 and treats its first
            ' successful archive as the merge folder.
            ReDim ky.FMENU1R.KILLBUF(0)
            ky.FMENU1R.IN_CNT = 0
            ky.FMENU1R.ST = 0
            Call Session.Add("事FMENU1R", ky.FMENU1R)
            LHA_UN01 = True

            Me.処理.Value = "LHA_UN02"

' The GoTo exits jump here, inside the Try, and skip setting True.
LHA_UN01_EXIT:

        Catch ex As Exception
            ' Removing the state on error keeps the in-progress check above from blocking the next
            ' attempt.
            Call Session.Remove("事FMENU1R")
            Me.MSG_STR.Value = "LHA_UN01 " + ex.Message
            Me.MSG_KBN.Value = "1"
            Me.処理.Value = ""
            Me.実行中.Hide()
            Exit Function
        Finally
        End Try
    End Function

    ''' <summary>
    ''' LHA解凍及び振り分け処理（国保）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LHA_UN02() As Boolean
        Dim strFold As String = ConfigurationManager.AppSettings("WorkPath")
        Dim pPath As String = ConfigurationManager.AppSettings("UpPath")
        Dim strNendo As String = Me.年度_SV.Value
        ' TCD is padded to two digits for folder names; for example 5 becomes "05".
        Dim strTCD As String = Val(Me.TCD.Text).ToString("00")

        Dim pFoldNo As String = ""
        Dim pFoldName As String = ""

        ' Code page 932 is used to read and rewrite files whose contents are merged.
        Dim strEncode As Encoding = Encoding.GetEncoding(932)
        Dim bkData As String = ""
        Dim moData As String = ""
        Dim limitF As Integer = 0

        ' intIN_CNT counts successful extractions across all calls and is restored from IN_CNT;
        ' IN_CNT is the start index restored from ST.
        Dim intIN_CNT As Integer = -1
        Dim limitR As Integer = 0
        Dim limitC As Integer = 0
        Dim IN_CNT As Integer = 0
        Dim moCNT As Integer = 0
        Dim fCnt As String = ""
        Dim file_name As String = ""
        Dim path_name As String = ""
        Dim moto() As String = Nothing

        LHA_UN02 = False
        Me.MSG_STR.Value = ""

        ' With no saved state the function returns False and shows nothing.
        If Session("事FMENU1R") Is Nothing Then
            LHA_UN02 = False

        Else
            ky.FMENU1R = CType(Session("事FMENU1R"), cls共有.tag_FMENU1R)

            ReDim moto(ky.FMENU1R.KILLBUF.Length)
            ' moto holds the names of the archives extracted so far; it is extended below and
            ' saved back as KILLBUF.
            moto = ky.FMENU1R.KILLBUF

            With ky.FMENU1R
                intIN_CNT = .IN_CNT
                IN_CNT = .ST
            End With

            '------------------------------------------
            '２．セッションファイルはファイルがアップロードされた場合作成される
            '    該当ファイルからフォルダ名を決定する（国保）
            '------------------------------------------
            If Me.運用.Value = "1" Then
                ' For an upload, every iteration uses the same path, built from UPFILE(0).
                If Not (ky.FMENU1R.UPFILE Is Nothing) Then
                    path_name = ky.FMENU1R.UPFILE(0).PATH & "\" & ky.FMENU1R.UPFILE(0).FNAME
                Else
                    Me.MSG_STR.Value = "セッション異常(保険者)"
                    Me.MSG_KBN.Value = "1"
                    Me.処理.Value = ""
                    Me.実行中.Hide()
                    LHA_UN02 = False
                    GoTo LHA_UN02_EXIT
                End If
            End If
            Dim fsw As IO.StreamWriter = Nothing
            Try
                ' limitR counts every eligible entry from index 0, not from ST, because it is
                ' compared with the running total intIN_CNT to decide completion.
                For i As Integer = 0 To ky.FMENU1R.NETWK_SV.Length - 1
                    If Not (ky.FMENU1R.NETWK_SV(i).圧縮ファイル = "") AndAlso ky.FMENU1R.NETWK_SV(i).読込Ｆ = "1" Then
                        limitR = limitR + 1
                    End If
                Next


                For i As Integer = IN_CNT To ky.FMENU1R.NETWK_SV.Length - 1
                    If ky.FMENU1R.NETWK_SV(i).圧縮ファイル <> "" AndAlso ky.FMENU1R.NETWK_SV(i).読込Ｆ = "1" Then
                        'カウント数格納
                        '/********************************************************************/
                        limitC = i
                        '/********************************************************************/
                        '------------------------------------------
                        '３．該当ファイルからフォルダ名を決定する（後期）
                        '------------------------------------------
                        file_name = System.IO.Path.GetFileName(ky.FMENU1R.NETWK_SV(i).圧縮ファイル)
                        ' Characters 6 to 8 of the file name go into the folder name; for example
                        ' "ABCDE123X.lzh" gives "123". A name shorter than 8 characters throws and
                        ' ends in the Catch.
                        fCnt = file_name.Substring(5, 3)
                        If Me.運用.Value = "2" Then
                            path_name = pPath & "\" & ky.FMENU1R.NETWK_SV(i).圧縮ファイル
                        End If

                        'フォルダ名の存在チェック
                        If intIN_CNT > 0 Then
                            ''２件め以降はフォルダ名チェックを行う
                            '/******************************************/
                            '４．フォルダが存在している場合は次の圧縮ファイル用のテンポラリフォルダ
                            '    を作成する。
                            '/******************************************/
                            System.Threading.Thread.Sleep(100)
                            strFold = ky.FMENU1R.pPath
                            pFoldNo = ky.FMENU1R.pFold1
                            pFoldName = "IN_" & strTCD & fCnt & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")

                        Else
                            '５．該当のテンポラリフォルダが存在していない場合はテンポラリフォルダ
                            '    を作成する。
                            '/******************************************/
                            pFoldNo = "IN_" & strTCD & fCnt & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")
                            pFoldName = pFoldNo
                            ky.FMENU1R.pPath = strFold
                            ky.FMENU1R.pFold1 = pFoldNo
                            If Not (Session("事FMENU1R") Is Nothing) Then
                                Call Session.Remove("事FMENU1R")
                            End If
                            Call Session.Add("事FMENU1R", ky.FMENU1R)
                        End If

                        ' The extension is read from the last four characters, lowercased. A
                        ' nonzero exit code from LHA32.EXE is logged twice and added to limitF,
                        ' and the entry is skipped without counting as extracted.
                        If path_name.Substring(path_name.Length - 4, 4).ToLower().Equals(".lzh") Then

                            Dim arg1 As String = """e"""
                            Dim arg2 As String = """-a1 -r2 -jp0 -c1 -m1 -n1"""
                            Dim arg3 As String = """" & strFold & "\" & pFoldName & """"

                            Dim cmd As Diagnostics.Process = Diagnostics.Process.Start(System.Web.HttpContext.Current.Server.MapPath("./") + "/bin/LHA32.EXE", arg1 & " " & arg2 & " """ & path_name & """ " & arg3)
                            cmd.WaitForExit()
                            Dim cdResult As Long = cmd.ExitCode
                            cmd.Dispose()
                            If cdResult <> 0 Then
                                limitF = limitF + 1
                                Call cm.Log_Put(Me.userid.Value, Me.年度_SV.Value, Me.年度_SV.Value, Me.HNAME.Text, "実績報告", "データ入力：LHA解凍エラー:" & file_name, "")
                                Call cm.Log_Put(Me.userid.Value, Me.年度_SV.Value, Me.年度_SV.Value, Me.HNAME.Text, "実績報告", "データ入力：LHA解凍エラー:" & cdResult, "")
                                Continue For
                            End If
                        End If

                        If path_name.Substring(path_name.Length - 4, 4).ToLower().Equals(".zip") Then

                            Dim test As String = strFold & "\" & pFoldName
                            ' Entry names in the zip are decoded as shift_jis.
                            ZipFile.ExtractToDirectory(path_name, test, System.Text.Encoding.GetEncoding("shift_jis"))
                        End If

                        intIN_CNT = intIN_CNT + 1
                        moCNT = moCNT + 1

                        '７．ファイル名を退避
                        '/******************************************/
                        ReDim Preserve moto(intIN_CNT)
                        If Me.運用.Value = "1" Then
                            moto(intIN_CNT - 1) = ky.FMENU1R.UPFILE(0).FNAME.Replace("/", "").Replace("\", "")
                        Else
                            moto(intIN_CNT - 1) = ky.FMENU1R.NETWK_SV(i).圧縮ファイル.Replace("/", "").Replace("\", "")
                        End If
                        '/******************************************/

                        '２件を超えた場合は既にあるフォルダの中にコピーする
                        If intIN_CNT > 1 Then
                            '８．展開した中のファイル一覧を作成する（国保用にエンコード指定が必要）
                            Dim inf As New DirectoryInfo(strFold & "\" & pFoldName)
                            ' Files from all subfolders are copied by name alone into the root of
                            ' the merge folder. If two temporary files share a name, the second is
                            ' appended to the first.
                            Dim infs As IEnumerable(Of FileInfo) = inf.EnumerateFiles("*.*", SearchOption.AllDirectories)

                            For Each fl As FileInfo In infs
                                '存在しない場合のみコピーをする
                                If Not (File.Exists(strFold & "\" & pFoldNo & "\" & fl.Name)) Then
                                    File.Copy(fl.FullName, strFold & "\" & pFoldNo & "\" & fl.Name)
                                Else
                                    ' For a name that already exists, the existing text is
                                    ' followed by the new text. For example, "A\r\n" plus "B\r\n"
                                    ' gives "A\r\nB\r\n", and the file is rewritten in code page
                                    ' 932.
                                    Dim fs As New IO.StreamReader(strFold & "\" & pFoldNo & "\" & fl.Name, strEncode)
                                    bkData = fs.ReadToEnd()
                                    fs.Close()

                                    'これを追加（エンコードを追加形式で読み込んで移動元の内容を追加する）
                                    '/******************************************************************/
                                    File.Delete(strFold & "\" & pFoldNo & "\" & fl.Name)

                                    Dim frs As New IO.StreamReader(strFold & "\" & pFoldName & "\" & fl.Name, strEncode)
                                    moData = frs.ReadToEnd()
                                    frs.Close()

                                    fsw = New IO.StreamWriter(strFold & "\" & pFoldNo & "\" & fl.Name, True, strEncode)
                                    fsw.Write(bkData + moData)
                                    fsw.Close()
                                    '/******************************************************************/


                                End If
                            Next
                            '９．テンポラリファイル削除（展開されている中すべて）
                            Directory.Delete(strFold & "\" & pFoldName, True)
                        End If

                        ' moCNT counts only the successful extractions in this call, so the loop
                        ' stops after LHA_MAX of them; the rest are picked up on the next call
                        ' from ST.
                        If moCNT >= LHA_MAX Then
                            Exit For
                        End If
                    End If
                Next
                Call Session.Remove("事FMENU1R")
                ky.FMENU1R.IN_CNT = intIN_CNT
                ' For example, starting at ST 0 and stopping after index 1 gives limitC 1, so the
                ' next call begins at index 2. ERCNT adds up the failures of every call.
                ky.FMENU1R.ST = limitC + 1
                ky.FMENU1R.ERCNT = ky.FMENU1R.ERCNT + limitF
                ky.FMENU1R.KILLBUF = moto
                ' Only when the extracted total reaches the eligible count does 処理 move on to
                ' "読込処理"; otherwise it is left unchanged.
                If intIN_CNT >= limitR Then
                    Me.処理.Value = "読込処理"
                End If
                Call Session.Add("事FMENU1R", ky.FMENU1R)

                LHA_UN02 = True

            Catch ex As Exception
                Call cm.Log_Put(Me.userid.Value, Me.年度_SV.Value, Me.年度_SV.Value, Me.HNAME.Text, "実績報告", "データ入力前処理（失敗）", "")
                Me.処理.Value = ""
                Me.実行中.Hide()
                Call Session.Remove("事FMENU1R")
                ' On error the state is dropped and the folder made from strFold and pFoldNo is
                ' deleted along with its contents.
                If (Directory.Exists(strFold & "\" & pFoldNo)) Then
                    Call Directory.Delete(strFold & "\" & pFoldNo, True)
                End If
                Me.MSG_STR.Value = ex.Message
                Me.MSG_KBN.Value = "1"
                LHA_UN02 = False
                Exit Function
            Finally
                ' This disposes the last writer opened in the merge step, if there was one.
                If fsw IsNot Nothing Then fsw.Dispose()
            End Try
        End If
' The missing-upload path jumps here and returns False.
LHA_UN02_EXIT:
    End Function
#End Region


End Class
