' Builds a CSV file for the report form chosen on the page and sets the page up to offer that file
' for download. It opens a connection through one FPDCLASSjcsv instance and creates a new folder
' under the WorkPath app setting. It then picks one export method on that instance from the posted
' form code, passing the file path and the keys taken from the session values. After the export,
' the instance's JISCNT counter decides the next step: either a no-data message, or filling the
' hidden fields and a session entry with the file's path. Success and failure are each passed to
' cm.Log_Put, and the connection is closed in Finally whenever it was opened.
Imports System.Configuration
Imports System.IO
Imports System.IO.Compression
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '''-------------------------------------------------------------------------------
    '''　機能：　実績報告書様式チェック CSV出力処理
    '''　引数：　複数保険者（1=複数 / 0=単数）,　様式名
    '''　戻値：　True=正常終了 / False=エラー終了
    '''-------------------------------------------------------------------------------
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        ' WW_年度 holds the "yyyy/MM/dd" text form of gﾈﾝﾄﾞ, not a Date. That text is passed
        ' unchanged as an argument to every export method and twice to cm.Log_Put.
        Dim WW_年度 As String = ""
        ' WW_TCD and WW_HCD go into both the output folder name and every export call, so the
        ' folder name carries the same codes the export is keyed on.
        Dim WW_TCD As String = ""
        Dim WW_HCD As String = ""
        ' The single fcsv instance carries state through the whole method. Its DBJ connection is
        ' opened before the dispatch and closed in Finally, and its JISCNT counter is reset before
        ' the export call and read after it.
        Dim fcsv As New FPDCLASSjcsv
        ' bCLS is set to True only after Connect returns. If Connect throws, Finally therefore
        ' skips Disconnect for a connection that never opened.
        Dim bCLS As Boolean = False
        Dim bTRN As Boolean = False

        ' The result starts as False and becomes True only after a file has been produced and
        ' logged. The no-data branch and the Catch both leave it False.
        CSV出力処理 = False

        ' The keys come from the signed-in session values, not from the hidden fields posted back.
        WW_年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        ' These conversions and the folder-name step run before the Try. An exception here goes
        ' straight to the caller: no failure log is written, MSG_STR is not set, and the Finally
        ' block does not run.
        WW_TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        WW_HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        ' If the WorkPath key is missing, AppSettings returns Nothing, which concatenates as an
        ' empty string. The joined path then begins with "\", which Windows resolves to the root
        ' of the current drive.
        Dim ワークフォルダ As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' Example: with WW_TCD "13", WW_HCD "000123" and a time of 09:05:07.042, the name is
        ' "OUT_13000123_", then the yyyyMMdd date, then "_090507042". Millisecond.ToString("000")
        ' pads 42 to "042", so the time suffix is always nine digits. Repeated requests get
        ' separate folders unless two fall in the same millisecond for the same codes.
        Dim 出力フォルダ = "OUT_" & WW_TCD & WW_HCD & "_" & System.DateTime.Now.ToString("yyyyMMdd") & "_" & System.DateTime.Now.ToString("HHmmss") & System.DateTime.Now.Millisecond.ToString("000")

        'CSV出力処理 =========================================================================
        Try
            'DataBase処理のOpen
            fcsv.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
            ' bCLS is set straight after Connect so that every later exit, including an exception
            ' thrown by an export method, reaches Disconnect in Finally.
            bCLS = True

            ' Path.GetFileName keeps only the last segment of the posted name, so
            ' "dir\sub\report.csv" becomes "report.csv". The stripped value is written back into
            ' CSV.Value, which is then used for the export path, DWNAME and DWPATH.
            CSV.Value = Path.GetFileName(CSV.Value)
            ' CreateDirectory also creates any missing parent folders and does not fail if the
            ' folder already exists. It must run before the dispatch because each export method is
            ' given a full file path inside this folder.
            System.IO.Directory.CreateDirectory(ワークフォルダ & "\" & 出力フォルダ)
            ' The count is reset here because the check after End Select treats a JISCNT of zero
            ' as "nothing was output". Without the reset, a count left from an earlier use of the
            ' instance could be read instead.
            fcsv.JISCNT = 0

            ' The branch is chosen from the posted 様式.Value, while the 様式名 argument appears only
            ' in the log text. There is no Case Else, so an unknown code calls nothing: JISCNT
            ' stays 0 and the user gets the no-data message, not an error.
            Select Case 様式.Value
                Case "JY03"
                    ' Every branch builds the same full path, WorkPath\OUT_…\CSV.Value, and passes
                    ' the same three keys in the order year, WW_TCD, WW_HCD. Branches that take
                    ' 複数保険者 pass it first.
                    fcsv.JY03CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    '**************************
                    '***** 201508 要介護改正対応 *****
                Case "JY04"
                    fcsv.JY04CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                    '**************************
                Case "JN0B1"
                    fcsv.JN0B1CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JN0C1"
                    fcsv.JN0C1CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JN0C2"
                    fcsv.JN0C2CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JN0C3"
                    fcsv.JN0C3CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JN0CB"
                    fcsv.JN0CBCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JN0G"
                    fcsv.JN0GCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0500"
                    fcsv.JY0500CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0500H"      'ADD 2015/06/18
                    fcsv.JY0500HCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)      'ADD 2015/06/18
                Case "JY0501"
                    fcsv.JY0501CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0501H"      'ADD 2015/06/18
                    fcsv.JY0501HCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)        'ADD 2015/06/18
                Case "JY0502"
                    fcsv.JY0502CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0502H"      'ADD 2015/06/18
                    fcsv.JY0502HCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)      'ADD 2015/06/18
                Case "JY07011F1"
                    ' The F1 and FZ1 variants, such as JY07011F1 and JY07011FZ1, take no 複数保険者
                    ' argument. The single or multiple insurer switch therefore does not reach
                    ' these exports.
                    fcsv.JY07011F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07011FZ1"
                    fcsv.JY07011FZ1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07011"
                    fcsv.JY07011CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07013F1"
                    fcsv.JY07013F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07013"
                    fcsv.JY07013CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07015F1"
                    fcsv.JY07015F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07015"
                    fcsv.JY07015CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07016F1"
                    fcsv.JY07016F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07016"
                    fcsv.JY07016CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07021F1"
                    fcsv.JY07021F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07021FZ1"
                    fcsv.JY07021FZ1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07021"
                    fcsv.JY07021CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07022F1"
                    fcsv.JY07022F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07022"
                    fcsv.JY07022CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07023F1"
                    fcsv.JY07023F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07023"
                    fcsv.JY07023CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07024F1"
                    fcsv.JY07024F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07024"
                    fcsv.JY07024CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07025F1"
                    fcsv.JY07025F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07025"
                    fcsv.JY07025CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07026F1"
                    fcsv.JY07026F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07026"
                    fcsv.JY07026CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07031F1"
                    fcsv.JY07031F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07031"
                    fcsv.JY07031CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07032F1"
                    fcsv.JY07032F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07032"
                    fcsv.JY07032CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07033F1"
                    fcsv.JY07033F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07033"
                    fcsv.JY07033CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07034F1"
                    fcsv.JY07034F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07034"
                    fcsv.JY07034CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07035F1"
                    fcsv.JY07035F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07035"
                    fcsv.JY07035CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07036F1"
                    fcsv.JY07036F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07036"
                    fcsv.JY07036CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07041F1"
                    fcsv.JY07041F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07041"
                    fcsv.JY07041CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07043F1"
                    fcsv.JY07043F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07043"
                    fcsv.JY07043CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07045F1"
                    fcsv.JY07045F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07045"
                    fcsv.JY07045CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07046F1"
                    fcsv.JY07046F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY07046"
                    fcsv.JY07046CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                    '==== ADD START 2017/11/01 資産状況明細書 ====
                Case "JY0801F1"
                    ' The JY08 group keeps the same pairing as JY07: each F1 or FZ1 code calls a
                    ' method without 複数保険者, and the plain code calls one that takes it.
                    fcsv.JY0801F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0801"
                    fcsv.JY0801CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08021F1"
                    fcsv.JY08021F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08021FZ1"
                    fcsv.JY08021FZ1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08021"
                    fcsv.JY08021CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08022F1"
                    fcsv.JY08022F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08022"
                    fcsv.JY08022CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08031F1"
                    fcsv.JY08031F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08031"
                    fcsv.JY08031CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08032F1"
                    fcsv.JY08032F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY08032"
                    fcsv.JY08032CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0804F1"
                    fcsv.JY0804F1CV(ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0804"
                    fcsv.JY0804CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    '==== ADD END 2017/11/01 資産状況明細書 ====

                    '==== ADD START 2017/12/19 被保険者管理台帳 ====
                Case "JY06001"
                    ' A method name is not always the case code plus "CV". JY06001 calls
                    ' JY060011CV, and JY1101 and JY1102 call JY11CV and JY112CV. When adding or
                    ' changing a case, check the method name instead of following a pattern.
                    fcsv.JY060011CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06001Z"
                    fcsv.JY06001ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06002"
                    fcsv.JY06002CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06003"
                    fcsv.JY06003CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06004"
                    fcsv.JY06004CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06005"
                    fcsv.JY06005CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06006"
                    fcsv.JY06006CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060B"
                    fcsv.JY060BCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06011"
                    fcsv.JY06011CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06011Z"
                    fcsv.JY06011ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                Case "JY060111"
                    fcsv.JY060111CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060111Z"
                    fcsv.JY060111ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060112"
                    fcsv.JY060112CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060112Z"
                    fcsv.JY060112ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060113"
                    fcsv.JY060113CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060113Z"
                    fcsv.JY060113ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060114"
                    fcsv.JY060114CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060114Z"
                    fcsv.JY060114ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                Case "JY06012"
                    fcsv.JY06012CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060121"
                    fcsv.JY060121CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060122"
                    fcsv.JY060122CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060123"
                    fcsv.JY060123CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060124"
                    fcsv.JY060124CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06021"
                    fcsv.JY06021CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                Case "JY06021Z"
                    fcsv.JY06021ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                Case "JY06022"
                    fcsv.JY06022CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY060311"
                    ' This group does not follow one digit pattern either: JY060311 maps to
                    ' JY060311CV, while its Z sibling uses the shorter code JY06031Z.
                    fcsv.JY060311CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06031Z"
                    fcsv.JY06031ZCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY06032"
                    fcsv.JY06032CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY0604"
                    fcsv.JY0604CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    '==== ADD END 2017/12/19 被保険者管理台帳 ====

                    '==== ADD START 2018/02/02 国保特定健診 ====
                Case "JY09001"
                    fcsv.JY09001CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09002"
                    fcsv.JY09002CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09003"
                    fcsv.JY09003CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09004"
                    fcsv.JY09004CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09005"
                    fcsv.JY09005CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09006"
                    fcsv.JY09006CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09011"
                    fcsv.JY09011CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY090111"
                    fcsv.JY090111CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY090112"
                    fcsv.JY090112CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09012"
                    fcsv.JY09012CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY090121"
                    fcsv.JY090121CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY090122"
                    fcsv.JY090122CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09021"
                    fcsv.JY09021CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY09022"
                    fcsv.JY09022CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY10"
                    fcsv.JY10CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY1101"
                    ' The case code JY1101 calls JY11CV, without the "01".
                    fcsv.JY11CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JY1102"
                    fcsv.JY112CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    '==== ADD END 2018/02/02 国保特定健診 ====

                Case "JY21"
                    fcsv.JY21CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

                Case "JY01"     'ADD 2015/06/15
                    fcsv.JY01CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    'ADD 2015/06/15
                Case "JY0102"
                    fcsv.JY0102CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    'ADD 2番台★★★ 2015/06/15
                Case "JK0404"
                    ' The JK-prefixed codes call JK…CV methods on the same fcsv instance, with the
                    ' same argument order as the JY cases that take 複数保険者.
                    fcsv.JK0404CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JK0404B"
                    fcsv.JK0404BCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                    'ADD 2番台★★★ 2015/06/15

                Case "JK0405"                                           'ADD 2015/06/30
                    fcsv.JK0405CV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)
                Case "JK0405B"                                          'ADD 2015/06/30
                    fcsv.JK0405BCV(複数保険者, ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value, WW_年度, WW_TCD, WW_HCD)

            End Select
            ' After the Select, JISCNT is the only sign of whether anything was written. On the
            ' zero path no log entry is written, and Exit Function inside the Try still runs
            ' Finally, so the connection is closed here too.
            If fcsv.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                ' The Catch block also sets MSG_KBN to "1". The flag alone therefore does not tell
                ' a no-data result apart from an error; only the MSG_STR text differs.
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            Else
                ' DWNAME gets only the file name stripped above, while DWPATH gets the full server
                ' path built from the same pieces as the export call. The two therefore point at
                ' the file that was just written.
                DWNAME.Value = CSV.Value
                DWPATH.Value = ワークフォルダ & "\" & 出力フォルダ & "\" & CSV.Value
                ' The same full path is also stored in Session under "JMENU1_DWPATH". This copy
                ' stays on the server and does not travel with the posted form.
                Session.Item("JMENU1_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
            End If

            ' The success entry is written only after the download fields are set. WW_年度 fills
            ' both of its date-like arguments, and the message embeds 様式名 followed by 正常終了.
            cm.Log_Put(userid.Value, WW_年度, WW_年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            ' True is returned only on this path. The Exit Function that follows still passes
            ' through Finally, so Disconnect runs before the caller receives the result.
            CSV出力処理 = True
            Exit Function

        Catch ex As Exception
            ' Any exception from Connect, CreateDirectory, an export method or the steps after it
            ' ends up here. The failure entry names 様式名, so the log shows which form was being
            ' produced.
            cm.Log_Put(userid.Value, WW_年度, WW_年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If bTRN Then
                bTRN = False
                fcsv.DBJ.RollbackTransaction()
            End If
            ' The exception's own message text is shown through MSG_STR, with the same MSG_KBN
            ' value of "1" as in the no-data branch.
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            ' Setting False again makes sure the caller sees a failure even though the exception
            ' is caught here and not rethrown.
            CSV出力処理 = False
            Exit Function
        Finally
            ' Finally runs on all three exits: success, no data and exception. The bCLS check
            ' skips Disconnect when Connect itself threw.
            If bCLS Then
                '終了処理  DataBaseのClose
                fcsv.DBJ.Disconnect()
            End If
        End Try
    End Function

End Class
