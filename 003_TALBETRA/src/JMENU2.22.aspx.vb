' Exports one chosen report layout as a CSV file into a new working folder, then hands the file's
' location back to the page for download. The fiscal year, insurer number and report type come
' from hidden fields. The output name is checked, and a database connection is opened on the
' writer object's DBJ. The value in 様式 then picks which writer method runs. The writer's JISCNT
' counter decides whether the export counts as producing data. On success the path goes into
' hidden fields and the session and a success log entry is written; on an exception a failure
' entry is logged and the message is shown, and the connection is closed in Finally only if it was
' opened.
Imports System
Imports System.Web
Imports System.Web.HttpRequest
Imports System.Web.UI
Imports System.Configuration
Imports System.IO
Imports System.Threading.Thread
Imports System.Math

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when the selected writer ran and left JISCNT above zero; every other
    ''' outcome returns False with MSG_STR and MSG_KBN filled in. 複数保険者 is forwarded to most
    ''' writers, and 様式名 is used only in the log text, so the layout actually produced is chosen by
    ''' 様式.Value, not by 様式名.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean

        ' All three start empty and are filled before the Try, so the failure log in Catch always
        ' sees the same year value that the writers received.
        Dim 保険者番号 As String = ""
        Dim 年度 As String = ""
        Dim 月報種別 As String = ""

        ' One writer instance serves the whole call: its DBJ holds the connection, and its JISCNT
        ' is read after the dispatch to judge the outcome.
        Dim CSV64 As New FPDCLASSjcsv

        Dim DBS_OPEN_DO As Boolean = False
        Dim ATM_START As Boolean = False

        CSV出力処理 = False

        年度 = 年度_SV.Value                           ' 年度
        保険者番号 = CStr(Val(TCD_SV.Value))           '保険者番号 
        月報種別 = CStr(Val(HCD_SV.Value))           '月報種別 


        'パス設定取得
        Dim CSVPath As String
        ' If the WorkPath key is absent the value is Nothing, which VB concatenation treats as
        ' empty, so the folder path would start with "\" and land at the root of the current
        ' drive.
        CSVPath = ConfigurationManager.AppSettings("WorkPath")
        ' The folder name follows the pattern OUT_<insurer><type>_yyyyMMdd_HHmmssfff, with no
        ' separator between insurer and type. For example, insurer "123" and type "2" give
        ' "OUT_1232_" plus the timestamp. The millisecond suffix keeps folders from requests in
        ' the same second apart.
        Dim ZIP圧縮フォルダ = "OUT_" & 保険者番号 & 月報種別 & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")

        Try

            ' GetFileName keeps only the part after the last directory separator, so "sub\a.csv"
            ' yields "a.csv", differs from the input and is rejected. "." and ".." come back
            ' unchanged and are therefore tested explicitly. The exception goes straight to Catch
            ' while DBS_OPEN_DO is still False, so no Disconnect is attempted.
            If IO.Path.GetFileName(CSV.Value) <> CSV.Value OrElse CSV.Value = "." OrElse CSV.Value = ".." Then
                Throw New ArgumentException("出力ファイル名が正しくありません。")
            End If

            ' The connection is opened on the writer object's own DBJ, and the Finally block
            ' closes it again.
            CSV64.DBJ.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)


            ' The flag is set only after Connect returns, so if Connect throws, Finally skips
            ' Disconnect on a connection that never opened.
            DBS_OPEN_DO = True
            ' CreateDirectory also creates any missing parent folders and does not fail if the
            ' folder already exists. The folder is created before the dispatch, so it stays on
            ' disk even when no data is written.
            Directory.CreateDirectory(CSVPath & "\" & ZIP圧縮フォルダ)
            ' The counter is reset before dispatch because the result test after the Select reads
            ' it; a value left over from earlier use would make an empty export look successful.
            CSV64.JISCNT = 0

            ' Every branch passes the same full path: work folder, unique subfolder, then the bare
            ' file name. No Case Else exists, so an unknown layout code runs no writer, JISCNT
            ' stays 0, and the caller gets the no-data message.
            Select Case 様式.Value

                Case "JY03"
                    CSV64.JY03CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY04"
                    CSV64.JY04CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JN0B1"
                    CSV64.JN0B1CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JN0C1"
                    CSV64.JN0C1CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JN0C2"
                    CSV64.JN0C2CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JN0C3"
                    CSV64.JN0C3CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JN0CB"
                    CSV64.JN0CBCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JN0G"
                    CSV64.JN0GCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0500"
                    CSV64.JY0500CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)
                Case "JY0500H"
                    CSV64.JY0500HCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0501"
                    CSV64.JY0501CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)
                Case "JY0501H"
                    CSV64.JY0501HCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0502"
                    CSV64.JY0502CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)
                Case "JY0502H"
                    CSV64.JY0502HCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)


                ' The F1 and FZ1 variants take no 複数保険者 argument; only year, insurer and type are
                ' passed after the path.
                Case "JY07011F1"
                    CSV64.JY07011F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07011FZ1"
                    CSV64.JY07011FZ1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07011"
                    CSV64.JY07011CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07013F1"
                    CSV64.JY07013F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07013"
                    CSV64.JY07013CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07015F1"
                    CSV64.JY07015F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07015"
                    CSV64.JY07015CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07016F1"
                    CSV64.JY07016F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07016"
                    CSV64.JY07016CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07021F1"
                    CSV64.JY07021F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07021FZ1"
                    CSV64.JY07021FZ1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07021"
                    CSV64.JY07021CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07022F1"
                    CSV64.JY07022F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07022"
                    CSV64.JY07022CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07023F1"
                    CSV64.JY07023F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07023"
                    CSV64.JY07023CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07024F1"
                    CSV64.JY07024F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07024"
                    CSV64.JY07024CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07025F1"
                    CSV64.JY07025F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07025"
                    CSV64.JY07025CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07026F1"
                    CSV64.JY07026F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07026"
                    CSV64.JY07026CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07031F1"
                    CSV64.JY07031F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07031"
                    CSV64.JY07031CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07032F1"
                    CSV64.JY07032F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07032"
                    CSV64.JY07032CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)


                Case "JY07033F1"
                    CSV64.JY07033F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07033"
                    CSV64.JY07033CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07034F1"
                    CSV64.JY07034F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07034"
                    CSV64.JY07034CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07035F1"
                    CSV64.JY07035F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07035"
                    CSV64.JY07035CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07036F1"
                    CSV64.JY07036F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07036"
                    CSV64.JY07036CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07041F1"
                    CSV64.JY07041F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07041"
                    CSV64.JY07041CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07043F1"
                    CSV64.JY07043F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07043"
                    CSV64.JY07043CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07045F1"
                    CSV64.JY07045F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07045"
                    CSV64.JY07045CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07046F1"
                    CSV64.JY07046F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY07046"
                    CSV64.JY07046CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0801F1"
                    CSV64.JY0801F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0801"
                    CSV64.JY0801CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08021F1"
                    CSV64.JY08021F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08021FZ1"
                    CSV64.JY08021FZ1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08021"
                    CSV64.JY08021CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08022F1"
                    CSV64.JY08022F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08022"
                    CSV64.JY08022CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08031F1"
                    CSV64.JY08031F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08031"
                    CSV64.JY08031CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08032F1"
                    CSV64.JY08032F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY08032"
                    CSV64.JY08032CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0804F1"
                    CSV64.JY0804F1CV(CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0804"
                    CSV64.JY0804CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                ' This case code and the method name differ: "JY06001" calls JY060011CV, not a
                ' JY06001CV.
                Case "JY06001"
                    CSV64.JY060011CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06001Z"
                    CSV64.JY06001ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06002"
                    CSV64.JY06002CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06003"
                    CSV64.JY06003CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06004"
                    CSV64.JY06004CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06005"
                    CSV64.JY06005CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06006"
                    CSV64.JY06006CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060B"
                    CSV64.JY060BCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)
                Case "JY06011"
                    CSV64.JY06011CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                ' Each Z-suffixed code here calls a writer whose name carries the same Z suffix,
                ' alongside its plain counterpart.
                Case "JY06011Z"
                    CSV64.JY06011ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060111"
                    CSV64.JY060111CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060111Z"
                    CSV64.JY060111ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060112"
                    CSV64.JY060112CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060112Z"
                    CSV64.JY060112ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060113"
                    CSV64.JY060113CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060113Z"
                    CSV64.JY060113ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060114"
                    CSV64.JY060114CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060114Z"
                    CSV64.JY060114ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06012"
                    CSV64.JY06012CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060121"
                    CSV64.JY060121CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060122"
                    CSV64.JY060122CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060123"
                    CSV64.JY060123CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY060124"
                    CSV64.JY060124CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06021"
                    CSV64.JY06021CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06021Z"
                    CSV64.JY06021ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06022"
                    CSV64.JY06022CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                ' The case code "JY060311" calls JY060311CV, while the Z counterpart just below is
                ' "JY06031Z" calling JY06031ZCV, so the two codes do not share a stem.
                Case "JY060311"
                    CSV64.JY060311CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06031Z"
                    CSV64.JY06031ZCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY06032"
                    CSV64.JY06032CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0604"
                    CSV64.JY0604CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09001"
                    CSV64.JY09001CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09002"
                    CSV64.JY09002CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09003"
                    CSV64.JY09003CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09004"
                    CSV64.JY09004CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09005"
                    CSV64.JY09005CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09006"
                    CSV64.JY09006CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09011"
                    CSV64.JY09011CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY090111"
                    CSV64.JY090111CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY090112"
                    CSV64.JY090112CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09012"
                    CSV64.JY09012CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY090121"
                    CSV64.JY090121CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY090122"
                    CSV64.JY090122CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09021"
                    CSV64.JY09021CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY09022"
                    CSV64.JY09022CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY10"
                    CSV64.JY10CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                ' Here too the case codes and method names differ: "JY1101" calls JY11CV and
                ' "JY1102" calls JY112CV.
                Case "JY1101"
                    CSV64.JY11CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY1102"
                    CSV64.JY112CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY21"
                    CSV64.JY21CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY01"
                    CSV64.JY01CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JY0102"
                    CSV64.JY0102CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                ' The JK codes follow the same call shape as the JY group, with a B-suffixed
                ' variant for each.
                Case "JK0404"
                    CSV64.JK0404CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JK0404B"
                    CSV64.JK0404BCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JK0405"
                    CSV64.JK0405CV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

                Case "JK0405B"
                    CSV64.JK0405BCV(複数保険者, CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value, 年度, 保険者番号, 月報種別)

            End Select

            ' Zero after the writer returns is read as "nothing to export". The empty working
            ' folder (and any file the writer may have created) is left in place, and MSG_KBN "1"
            ' is the same kind used for exceptions.
            If CSV64.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                ' Returning here still runs Finally, so the connection is closed on the no-data
                ' path too.
                Return False
            Else
                ' DWNAME gets only the bare file name and DWPATH the full server path built
                ' exactly as in the dispatch. The session copy keeps the path on the server side
                ' for later requests of this page.
                DWNAME.Value = CSV.Value
                DWPATH.Value = CSVPath & "\" & ZIP圧縮フォルダ & "\" & CSV.Value
                Session.Item("JMENU2_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
                ' The success entry is written only after the download fields are set. The year is
                ' passed in both year positions of Log_Put, and 様式名 is embedded in the message
                ' text.
                cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
            End If

            ' Reached only when JISCNT was non-zero; Finally still runs before the value reaches
            ' the caller.
            Return True

        Catch ex As Exception
            ' Exceptions from name validation, Connect, CreateDirectory or any writer all end here
            ' and are logged with the same 様式名 text as the success entry, marked as a failure.
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If ATM_START = True Then
                ATM_START = False
                CSV64.DBJ.RollbackTransaction()
            End If
            ' The raw exception text is shown to the user, for example the Japanese file-name
            ' message thrown by the validation above.
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            Return False
        Finally

            ' Runs on every exit after a successful Connect, including the no-data return, the
            ' success return and the Catch path, so each opened connection is closed exactly once
            ' here.
            If DBS_OPEN_DO = True Then
                CSV64.DBJ.Disconnect()
            End If

        End Try


    End Function


End Class
