' Builds a monthly report data file for one prefecture code and hands it to the browser as a
' download, optionally packed into an LZH archive by LHA32.EXE. Page_Load restores the shared
' session block, and MIENAI_SET_FIRST fills labels, hidden fields and checkbox defaults. Checkbox
' choices survive a trip to 報告選択GF.aspx through MIENAI_SAVE and MIENAI_LOAD. The hidden 処理 field
' is a small state machine that Button3_Click reads: 確認処理 opens the confirm dialog, 出力処理 runs one
' export step, and ダウンロード streams the finished file. 事業月報出力_切断対策 runs one FPDCLASSg extraction per
' request, keeping the rows in Session("clsFpdG") and the next step code in 継続番号 until it reaches
' END, then sorts, filters and writes the rows. 事業月報出力 does the same extraction and writing within
' a single request.
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Configuration


Public Class GFDMENU2
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Guard shared by the checkbox handlers and the setup routines. While it is True, the
    ''' CheckedChanged bodies return at once, so code that sets the 入出 and 内容 boxes does not rewrite
    ''' the _SV hidden fields or the button state. It is a page field, so each request starts with
    ''' False.
    ''' </summary>
    Dim SKIP_FLG As Boolean = False
    ''' <summary>
    ''' These g fields are filled from the session block only inside the non-postback branch of
    ''' Page_Load. On a postback they hold their initial values, and the export code reads the
    ''' hidden fields and labels (TCD, TUKI, 運用, HSCD) instead.
    ''' </summary>
    Dim guserid As String = ""            '利用者ID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0    '都道府県
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0        '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date = New Date       '年月
    Dim gﾈﾝﾄﾞ As Date = New Date        '年度
    Dim gｽｳﾁ1 As Integer = 0
    ''' <summary>
    ''' Page_Load copies pm.gikbn1 and pm.gikbn2 into gｽｳﾁ16 and gｽｳﾁ18, so these two hold the same
    ''' values as gikbn1 and gikbn2, not separate session values.
    ''' </summary>
    Dim gｽｳﾁ16 As Integer = 0
    Dim gｽｳﾁ18 As Integer = 0
    Dim gdiv As Integer = 0
    Dim gmenu As String = ""
    Dim gikbn1 As Integer = 0
    Dim gikbn2 As Integer = 0
    Dim gikbn3 As Integer = 0
    Dim gskbn1 As String = ""
    Dim gskbn2 As String = ""
    Dim gskbn3 As String = ""
    Dim gchkkey As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive, so this declares nine slots, indices 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Page-level ClsCommon used for setting lookups (Refer), era formatting (GetWareki) and
    ''' nothing else here; both export methods declare their own local cm, which hides this one
    ''' inside them.
    ''' </summary>
    Dim cm As New ClsCommon
    '----------------------------------------------------------
    '  共通領域セット
    '----------------------------------------------------------
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Snapshot of the three checkbox states. MIENAI_SAVE puts it into Session("GFDMENU2") before
    ''' the transfer to 報告選択GF.aspx, and MIENAI_LOAD reads it back. It is a separate private type
    ''' from ClsCommon.Param_Struct, which pm holds.
    ''' </summary>
    Private Structure Param_Struct
        Public p内容1 As Boolean
        Public p内容2 As Boolean
        Public ﾈｯﾄﾜｰｸ対応_SV As Boolean
    End Structure
    ''' <summary>
    ''' 帳票切替年月の定義
    ''' </summary>
    ''' <remarks>この定数以前の年月が対象である場合は、帳票種類１(旧様式)を表示する</remarks>
    Private Const cSwitchingYear_OutputData As Integer = 201803


    ''' <summary>カスタムエラーのため(UNLHA32.DLL)</summary>
    Private Const ERROR_DISK_SPACE As Long = &H8005  'ディスクの空き容量が足りません
    ''' <summary>
    ''' The &amp;H8000-range codes are compared in ErrorMessage_Unlha32 with the exit code of
    ''' LHA32.EXE. ERROR_METHOD, ERROR_PASSWORD_FILE and ERROR_VERSION have no Case there, so they
    ''' get the generic fallback text.
    ''' </summary>
    Private Const ERROR_READ_ONLY As Long = &H8006  '読み込み専用のファイル
    Private Const ERROR_USER_SKIP As Long = &H8007
    Private Const ERROR_UNKNOWN_TYPE As Long = &H8008
    Private Const ERROR_METHOD As Long = &H8009  '未知の圧縮方式
    Private Const ERROR_PASSWORD_FILE As Long = &H800A  'パスワードファイルが異常
    Private Const ERROR_VERSION As Long = &H800B  'バージョン情報がありません
    Private Const ERROR_FILE_CRC As Long = &H800C  'ファイルのCRCが書庫の情報と異なっている
    Private Const ERROR_FILE_OPEN As Long = &H800D
    Private Const ERROR_MORE_FRESH As Long = &H800E
    Private Const ERROR_NOT_EXIST As Long = &H800F  '続行時に、該当ファイルがありません
    Private Const ERROR_ALREADY_EXIST As Long = &H8010  '書庫に同じ名前のファイルが存在します
    Private Const ERROR_TOO_MANY_FILES As Long = &H8011  '書庫に保存できるファイル数を超過

    '内部エラー
    Private Const ERROR_FILE_NOTFOUND As Long = &H1   'ファイルが見つからない
    ''' <summary>
    ''' ErrorMessage_Unlha32 matches these internal codes by the literal values 1 to 5, not by these
    ''' names, so renumbering the constants here does not change which message is shown.
    ''' </summary>
    Private Const ERROR_NOT_INSTALL As Long = &H2   'Unlha32.dllがインストールされていない
    Private Const ERROR_PROSESS_DOING As Long = &H3   'DLLが動作中
    Private Const ERROR_NOT_ARC As Long = &H4   '対応書庫ではない
    Private Const ERROR_NOT_CMD As Long = &H5   'コマンド引数が不正

    'Unlha32.dllから返されるエラーコード(エラーレベル)
    Private Const ERROR_MAKEDIRECTORY As Long = &H8012
    Private Const ERROR_CANNOT_WRITE As Long = &H8013
    Private Const ERROR_HUFFMAN_CODE As Long = &H8014
    ''' <summary>
    ''' ERROR_COMMENT_HEADER also has no Case in ErrorMessage_Unlha32 and maps to the fallback
    ''' message.
    ''' </summary>
    Private Const ERROR_COMMENT_HEADER As Long = &H8015
    Private Const ERROR_HEADER_CRC As Long = &H8016
    Private Const ERROR_HEADER_BROKEN As Long = &H8017
    Private Const ERROR_ARC_FILE_OPEN As Long = &H8018
    Private Const ERROR_NOT_ARC_FILE As Long = &H8019
    Private Const ERROR_CANNOT_READ As Long = &H801A
    Private Const ERROR_FILE_STYLE As Long = &H801B
    Private Const ERROR_COMMAND_NAME As Long = &H801C
    Private Const ERROR_MORE_HEAP_MEMORY As Long = &H801D
    Private Const ERROR_ENOUGH_MEMORY As Long = &H801E
    Private Const ERROR_ALREADY_RUNNING As Long = &H801F
    Private Const ERROR_USER_CANCEL As Long = &H8020
    Private Const ERROR_HARC_ISNOT_OPENED As Long = &H8021
    Private Const ERROR_NOT_SEARCH_MODE As Long = &H8022   '書庫を検索モードでオープンしていない
    Private Const ERROR_NOT_SUPPORT As Long = &H8023   'サポートしていないAPI

    Private Const ERROR_TIME_STAMP As Long = &H8024  'タイムスタンプが異常値
    Private Const ERROR_TMP_OPEN As Long = &H8025  'テンポラリファイルのオープンエラー
    Private Const ERROR_LONG_FILE_NAME As Long = &H8026  '長いファイル名はエラー
    Private Const ERROR_ARC_READ_ONLY As Long = &H8027  '読み込み専用の書庫
    Private Const ERROR_SAME_NAME_FILE As Long = &H8028  '同名のファイルが存在する
    Private Const ERROR_NOT_FIND_ARC_FILE As Long = &H8029  '書庫ファイルが見つからない
    Private Const ERROR_RESPONSE_READ As Long = &H802A  'レスポンスファイルの読み込みエラー
    Private Const ERROR_NOT_FILENAME As Long = &H802B  'ファイル名の指定がない
    Private Const ERROR_TMP_COPY As Long = &H802C  '書庫をテンポラリへコピーできない
    Private Const ERROR_EOF As Long = &H802D  'ファイルの終端
    Private Const ERROR_ADD_TO_LARC As Long = &H802E  'ファイルを追加できない
    Private Const ERROR_TMP_BACK_SPACE As Long = &H802F  '作業中にドライブフル
    Private Const ERROR_SHARING As Long = &H8030  '共有違反が発生
    Private Const ERROR_NOT_FIND_FILE As Long = &H8031  'ファイルが見つからない
    Private Const ERROR_LOG_FILE As Long = &H8032  'LOGFILEへの書き込みに失敗した
    Private Const ERROR_NO_DEVICE As Long = &H8033  'デバイスにアクセスできない
    Private Const ERROR_GET_ATTRIBUTES As Long = &H8034  'ファイルの属性取得に失敗
    Private Const ERROR_SET_ATTRIBUTES As Long = &H8035  'ファイルの属性変更に失敗
    Private Const ERROR_GET_INFORMATION As Long = &H8036  'ファイルの情報取得に失敗
    Private Const ERROR_GET_POINT As Long = &H8037  'ファイルポインタの取得に失敗
    Private Const ERROR_SET_POINT As Long = &H8038  'ファイルポインタの変更に失敗
    Private Const ERROR_CONVERT_TIME As Long = &H8039  'タイムスタンプの変換に失敗
    Private Const ERROR_GET_TIME As Long = &H803A  'タイムスタンプの取得に失敗
    Private Const ERROR_SET_TIME As Long = &H803B  'タイムスタンプの変更に失敗
    Private Const ERROR_CLOSE_FILE As Long = &H803C  'ファイルのクローズに失敗
    Private Const ERROR_HEAP_MEMORY As Long = &H803D  'ヒープメモリの解放に失敗した
    Private Const ERROR_HANDLE As Long = &H803E  'FindCloseできない
    Private Const ERROR_TIME_STAMP_RANGE As Long = &H803F  'タイムスタンプの範囲が異常
    Private Const ERROR_MAKE_ARCHIVE As Long = &H8040  'アーカイブの生成に失敗した
    Private Const ERROR_NOT_CONFIRM_NAME As Long = &H8041
    Private Const ERROR_UNEXPECTED_EOF As Long = &H8042
    Private Const ERROR_INVALID_END_MARK As Long = &H8043  'エンドマークの値が異常
    Private Const ERROR_INVOLVED_LZH As Long = &H8044  'LZH書庫が含まれている
    Private Const ERROR_NO_END_MARK As Long = &H8045  'エンドマークがない
    Private Const ERROR_HDR_INVALID_SIZE As Long = &H8046  'ヘッダサイズの値が異常
    Private Const ERROR_UNKNOWN_LEVEL As Long = &H8047  '未知のヘッダーレベル
    Private Const ERROR_BROKEN_DATA As Long = &H8048  'データが破壊された
    Private Const ERROR_INVALID_PATH As Long = &H8049  '不正なパス名
    Private Const ERROR_TOO_BIG As Long = &H804A  'ファイルが大きすぎる
    Private Const ERROR_EXECUTABLE_FILE As Long = &H804B  '実行可能ファイル
    Private Const ERROR_INVALID_VALUE As Long = &H804C  'データの内容が不当
    Private Const ERROR_HDR_EXPLOIT As Long = &H804D  'ヘッダ形式がアーカイバの想定と異なる

    ''' <summary>
    ''' Turns an archiver exit code into a Japanese message for MSG_STR with a single Select Case.
    ''' Zero gives the success text, and any value not listed, negative values included, falls to
    ''' Case Else. It is Shared and keeps no state; both export methods call it only after LHA32.EXE
    ''' exits with a non-zero code. Example: exit code &amp;H8019, decimal 32793, matches
    ''' ERROR_NOT_ARC_FILE and returns the "no archive specified" text.
    ''' </summary>
    Public Shared Function ErrorMessage_Unlha32(errCode As Long) As String


        Select Case errCode

            Case 0
                ErrorMessage_Unlha32 = "正常に処理が終了しました。"
            Case 1 'ERROR_FILE_NOTFOUND
                ErrorMessage_Unlha32 = "'ファイルが見つかりません"
            Case 2 'ERROR_NOT_INSTALL
                ErrorMessage_Unlha32 = "Unlha32.dllがインストールされていません"
            Case 3 'ERROR_PROSESS_DOING
                ErrorMessage_Unlha32 = "DLLが動作中"
            Case 4 'ERROR_NOT_ARC
                ErrorMessage_Unlha32 = "対応書庫ではありません"
            Case 5 'ERROR_NOT_CMD
                ErrorMessage_Unlha32 = "コマンド引数が正しくない"

            Case ERROR_DISK_SPACE
                ErrorMessage_Unlha32 = "ディスクの空き容量が足りません。"

            Case ERROR_READ_ONLY
                ErrorMessage_Unlha32 = "読込専用の同名ファイルが存在しています。"

            Case ERROR_USER_SKIP
                ErrorMessage_Unlha32 = "ユーザによりディレクトリ作成がキャンセルされました。"

            Case ERROR_UNKNOWN_TYPE
                ErrorMessage_Unlha32 = "特殊属性のファイルへ上書きできませんでした。"

            Case ERROR_FILE_CRC
                ErrorMessage_Unlha32 = "ファイルのCRCが書庫の情報と異なっています。"

            Case ERROR_FILE_OPEN
                ErrorMessage_Unlha32 = "ファイルの内部的なオープンエラーです。"

            Case ERROR_MORE_FRESH
                ErrorMessage_Unlha32 = "展開先に同名のファイルが存在しています。"

            Case ERROR_NOT_EXIST
                ErrorMessage_Unlha32 = "ファイルが展開先に存在しません｡"

            Case ERROR_ALREADY_EXIST
                ErrorMessage_Unlha32 = "同名のファイルが展開先に既に存在しています｡"

            Case ERROR_MAKEDIRECTORY
                ErrorMessage_Unlha32 = "ディレクトリの作成に失敗しました｡"

            Case ERROR_CANNOT_WRITE
                ErrorMessage_Unlha32 = "ファイルの書き込みに失敗しました。"

            Case ERROR_HUFFMAN_CODE
                ErrorMessage_Unlha32 = "書庫が壊れています｡"

            Case ERROR_HEADER_CRC
                ErrorMessage_Unlha32 = "ヘッダのCRCが一致しません。"

            Case ERROR_HEADER_BROKEN
                ErrorMessage_Unlha32 = "書庫のヘッダが破損しています｡"

            Case ERROR_ARC_FILE_OPEN
                ErrorMessage_Unlha32 = "書庫のオープンに失敗しました。"

            Case ERROR_NOT_ARC_FILE
                ErrorMessage_Unlha32 = "書庫が指定されていません。"

            Case ERROR_CANNOT_READ
                ErrorMessage_Unlha32 = "ファイルの読み込みに失敗しました。"

            Case ERROR_FILE_STYLE
                ErrorMessage_Unlha32 = "このファイルはLZH書庫ではありません。"

            Case ERROR_COMMAND_NAME
                ErrorMessage_Unlha32 = "コマンドに誤りがあります。"

            Case ERROR_MORE_HEAP_MEMORY
                ErrorMessage_Unlha32 = "作業メモリを確保できませんでした。"

            Case ERROR_ENOUGH_MEMORY
                ErrorMessage_Unlha32 = "処理結果のバッファを確保できませんでした。"

            Case ERROR_ALREADY_RUNNING
                ErrorMessage_Unlha32 = "UNLHA32.DLL が既に動作中です。"

            Case ERROR_USER_CANCEL
                ErrorMessage_Unlha32 = "ユーザにより、処理がキャンセルされました。"

            Case ERROR_HARC_ISNOT_OPENED
                ErrorMessage_Unlha32 = "HARCハンドルが不正です。"

            Case ERROR_NOT_SEARCH_MODE
                ErrorMessage_Unlha32 = "書庫の検索に失敗しました。"

            Case ERROR_NOT_SUPPORT
                ErrorMessage_Unlha32 = "サポートされていないAPIです。"

            Case ERROR_TIME_STAMP
                ErrorMessage_Unlha32 = "日時指定に誤りがあります。"

            Case ERROR_TMP_OPEN
                ErrorMessage_Unlha32 = "作業ファイルが開けません。"

            Case ERROR_LONG_FILE_NAME
                ErrorMessage_Unlha32 = "パス名が長すぎます。"

            Case ERROR_ARC_READ_ONLY
                ErrorMessage_Unlha32 = "読込専用の書庫です。"

            Case ERROR_SAME_NAME_FILE
                ErrorMessage_Unlha32 = "書庫に同じ名前のファイルが存在しています。"

            Case ERROR_NOT_FIND_ARC_FILE
                ErrorMessage_Unlha32 = "指定された書庫ファイルが見つかりません。"

            Case ERROR_RESPONSE_READ
                ErrorMessage_Unlha32 = "レスポンスファイルからの読込に失敗しました。"

            Case ERROR_NOT_FILENAME
                ErrorMessage_Unlha32 = "ファイルが指定されていません｡"

            Case ERROR_TMP_COPY
                ErrorMessage_Unlha32 = "作業用書庫へコピーできません。"

            Case ERROR_EOF
                ErrorMessage_Unlha32 = "予期しない箇所でファイルの終わりが検知されたました｡"

            Case ERROR_ADD_TO_LARC
                ErrorMessage_Unlha32 = "この書庫は操作できません。"

            Case ERROR_TMP_BACK_SPACE
                ErrorMessage_Unlha32 = "作業中にディスクの空き容量がなくなりました。"

            Case ERROR_SHARING
                ErrorMessage_Unlha32 = "ファイルの共有エラーが発生しました。"

            Case ERROR_NOT_FIND_FILE
                ErrorMessage_Unlha32 = "ファイルが見当たりません。"

            Case ERROR_LOG_FILE
                ErrorMessage_Unlha32 = "ログファイルへの書き込みに失敗しました｡"

            Case ERROR_NO_DEVICE
                ErrorMessage_Unlha32 = "デバイス(ドライブ) にアクセスできません。"

            Case ERROR_GET_ATTRIBUTES
                ErrorMessage_Unlha32 = "ファイルの属性取得に失敗しました｡"

            Case ERROR_SET_ATTRIBUTES
                ErrorMessage_Unlha32 = "ファイルの属性変更に失敗しました。"

            Case ERROR_GET_INFORMATION
                ErrorMessage_Unlha32 = "ファイルの情報取得に失敗しました。"

            Case ERROR_GET_POINT
                ErrorMessage_Unlha32 = "ファイル操作に失敗しました。"

            Case ERROR_SET_POINT
                ErrorMessage_Unlha32 = "ファイル操作に失敗しました。"

            Case ERROR_CONVERT_TIME
                ErrorMessage_Unlha32 = "タイムスタンプの変換に失敗しました。"

            Case ERROR_GET_TIME
                ErrorMessage_Unlha32 = "タイムスタンプの取得に失敗しました。"

            Case ERROR_SET_TIME
                ErrorMessage_Unlha32 = "タイムスタンプの設定に失敗しました。"

            Case ERROR_CLOSE_FILE
                ErrorMessage_Unlha32 = "ファイルをクローズできませんでした。"

            Case ERROR_HEAP_MEMORY
                ErrorMessage_Unlha32 = "ヒープメモリの解放に失敗しました。"

            Case ERROR_HANDLE
                ErrorMessage_Unlha32 = "FindClose の呼び出しに失敗しました｡"

            Case ERROR_TIME_STAMP_RANGE
                ErrorMessage_Unlha32 = "タイムスタンプが不正です。"

            Case ERROR_MAKE_ARCHIVE
                ErrorMessage_Unlha32 = "書庫が正常に作成できませんでした。"

            Case ERROR_NOT_CONFIRM_NAME
                ErrorMessage_Unlha32 = "パス名が正しく記録できませんでした。"

            Case ERROR_UNEXPECTED_EOF
                ErrorMessage_Unlha32 = "ヘッダ読み込みに失敗しました｡"

            Case ERROR_INVALID_END_MARK
                ErrorMessage_Unlha32 = "不正な終了情報が書庫のエンドマークとして記録されています。"

            Case ERROR_INVOLVED_LZH
                ErrorMessage_Unlha32 = "他の書庫に格納されている LZH書庫です。"

            Case ERROR_NO_END_MARK
                ErrorMessage_Unlha32 = "必要な終了情報が書庫のエンドマークとして記録されていません。"

            Case ERROR_HDR_INVALID_SIZE
                ErrorMessage_Unlha32 = "不正なヘッダサイズです。"

            Case ERROR_UNKNOWN_LEVEL
                ErrorMessage_Unlha32 = "unlha32.DLL で扱えないヘッダ形式です。"

            Case ERROR_BROKEN_DATA
                ErrorMessage_Unlha32 = " 格納ファイルが壊れています。"

            Case ERROR_INVALID_PATH
                ErrorMessage_Unlha32 = "パスが基準ディレクトリやルートディレクトリを越えています。"

            Case ERROR_TOO_BIG
                ErrorMessage_Unlha32 = "ファイルサイズが大きすぎます。"

            Case ERROR_EXECUTABLE_FILE
                ErrorMessage_Unlha32 = "この拡張子は抑止されています。"

            Case ERROR_INVALID_VALUE
                ErrorMessage_Unlha32 = "パラメータの整合性がとれません。"

            Case ERROR_HDR_EXPLOIT
                ErrorMessage_Unlha32 = "不正なヘッダが見つかりました。"

            ' Codes with no Case above land here, so a new exit code shows this generic text until
            ' a Case is added for it.
            Case Else
                ErrorMessage_Unlha32 = "登録されていないエラーが発生しました。"
        End Select

    End Function
    ''' <summary>
    ''' Copy of FPDCLASSg's row array, its six key arrays and its row count. 事業月報出力_切断対策 stores it
    ''' in Session("clsFpdG") between the steps of a run. The structure itself is a value type, but
    ''' its array members are references to the arrays fpd filled.
    ''' </summary>
    Private Structure tag_FD
        Dim ary() As String
        Dim keys0() As String
        Dim keys1() As String
        Dim keys2() As String
        Dim keys3() As String
        Dim keys4() As String
        Dim keys5() As String
        ''' <summary>
        ''' Number of rows gathered so far. Every write loop reads ary and the key arrays from index
        ''' 1 up to this count.
        ''' </summary>
        Dim DCNT As Integer
    End Structure

    ''' <summary>
    ''' Only the first load does any work. A missing Session("Param") sends the user to the login
    ''' page with mode=timeout; otherwise the shared block is copied into pm and the g fields, and
    ''' MIENAI_SET_FIRST builds the screen. Postbacks skip all of this and rely on view state and
    ''' hidden fields.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            '--------------------------------------------------------------------
            '  共通領域の読込み
            '--------------------------------------------------------------------
            If Session("Param") Is Nothing Then
                ' Response.Redirect with its default overload ends the request, so the cast below
                ' never runs when the session is missing.
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = CType(Session("Param"), ClsCommon.Param_Struct)
            End If
            guserid = pm.guserid
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
            gdiv = pm.gdiv
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            gmenu = pm.gmenu
            gikbn1 = pm.gikbn1
            gikbn2 = pm.gikbn2
            gikbn3 = pm.gikbn3
            gskbn1 = pm.gskbn1
            gskbn2 = pm.gskbn2
            gskbn3 = pm.gskbn3
            gｽｳﾁ16 = pm.gikbn1
            gｽｳﾁ18 = pm.gikbn2

            ' Must run after pm is filled, because it reads pm directly for the user, menu, month
            ' and prefecture fields.
            MIENAI_SET_FIRST()

            ' A Session("報告選択GF") key found on a first load is used once and then removed. It sets
            ' 処理 and 継続番号 so that the next Button3 postback starts the export at step 000, with
            ' 月報Ａ表 shown as the running table.
            If Not Session("報告選択GF") Is Nothing Then
                Session.Remove("報告選択GF")
                処理.Value = "出力処理"
                継続番号.Value = "000"
                実行MES.Text = "月報Ａ表"
            End If
        End If


    End Sub
    ''' <summary>
    ''' No action. The box's state is read directly by MIENAI_SAVE and by the export when it decides
    ''' whether to build the LZH archive.
    ''' </summary>
    Protected Sub ﾈｯﾄﾜｰｸ対応_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ﾈｯﾄﾜｰｸ対応.CheckedChanged


    End Sub
    ''' <summary>
    ''' Nothing happens between setting and clearing SKIP_FLG. 入出1 is read only by 事業月報出力, at export
    ''' time.
    ''' </summary>
    Protected Sub 入出1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入出1.CheckedChanged
        If SKIP_FLG = True Then Exit Sub
        SKIP_FLG = True

        SKIP_FLG = False

    End Sub
    Protected Sub 入出2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入出2.CheckedChanged
        If SKIP_FLG = True Then Exit Sub
        SKIP_FLG = True

        SKIP_FLG = False

    End Sub

    ''' <summary>
    ''' Keeps 内容1 and 内容2 exclusive in the hidden _SV fields. Checking 内容1 sets 内容1_SV to 1 and
    ''' 内容2_SV to 0; unchecking it clears only 内容1_SV. The insurer selection button is disabled
    ''' either way, because with 内容1 checked, 事業月報保険者_Click asks for confirmation and does not go to
    ''' the selection page.
    ''' </summary>
    Protected Sub 内容1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内容1.CheckedChanged
        If SKIP_FLG = True Then Exit Sub
        SKIP_FLG = True
        If 内容1.Checked = True Then
            内容1_SV.Value = "1"
            内容2_SV.Value = "0"
        Else
            内容1_SV.Value = "0"
        End If
        報告対象保険者選択.Enabled = False
        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' Mirror of 内容1_CheckedChanged for 内容2. It leaves the selection button enabled, because only
    ''' the 内容2 path in 事業月報保険者_Click transfers to 報告選択GF.aspx.
    ''' </summary>
    Protected Sub 内容2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内容2.CheckedChanged
        If SKIP_FLG = True Then Exit Sub
        SKIP_FLG = True
        If 内容2.Checked = True Then
            内容2_SV.Value = "1"
            内容1_SV.Value = "0"
        Else
            内容2_SV.Value = "0"
        End If
        報告対象保険者選択.Enabled = True
        SKIP_FLG = False
    End Sub

    ''' <summary>
    ''' With 内容1, the export needs only a confirmation, so 処理 is set for Button3_Click to show the
    ''' dialog. Otherwise the checkbox states are saved to session, then Server.Transfer hands the
    ''' request to the selection page and ends this one.
    ''' </summary>
    Protected Sub 事業月報保険者_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 事業月報保険者.Click
        If 内容1.Checked = True Then
            処理.Value = "確認処理"
        Else
            ' Must come before the transfer. When this page loads again, MIENAI_SET_FIRST restores
            ' these states through MIENAI_LOAD.
            MIENAI_SAVE()
            Server.Transfer("報告選択GF.aspx")
        End If

    End Sub

    ''' <summary>
    ''' Central dispatcher for the hidden 処理 field, checked in order. A pending download is streamed
    ''' first; 確認処理 then shows the confirm dialog; 出力処理 runs one export step and validates only when
    ''' 継続番号 is 000. Any other value, including the empty one left after a download, is reset to
    ''' empty.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim sFileName As String
            Dim sPath As String
            ' GetFileName strips the leading slash that DWNAME carries, e.g. /a.lzh becomes a.lzh,
            ' so the full path can be rebuilt under WorkPath.
            sFileName = Path.GetFileName(DWNAME.Value)
            sPath = ConfigurationManager.AppSettings("WorkPath")
            Try

                Dim res = System.Web.HttpContext.Current.Response
                ' Both fields are cleared before the comparison, so a repeated post finds no file
                ' name left in them.
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' Only the exact path that the last export stored in Session("GFDMENU2_DWPATH") is
                ' sent. Any other DWNAME builds a different string, and Exit Try leaves the normal
                ' page response. Example: WorkPath C:\w with DWNAME /a.lzh gives C:\w\a.lzh, which
                ' matches a session value built the same way at the end of the export.
                If Not String.Equals(sPath & "\" & sFileName, CType(Session.Item("GFDMENU2_DWPATH"), String)) Then Exit Try
                ' Clear drops any page output buffered so far, so the response body holds only the
                ' file.
                res.Clear()
                res.Buffer = True
                res.ContentType = "application/octet-stream"
                'Shift JISでエンコードする
                res.ContentEncoding = Encoding.GetEncoding("shift_jis")
                ' UrlEncode escapes characters in the file name so it fits in the
                ' content-disposition header value.
                res.AddHeader("content-disposition",
                "attachment; filename=" & System.Web.HttpUtility.UrlEncode(sFileName))
                '対象的なファイル名
                res.TransmitFile(sPath & "\" & sFileName)
                ' Flush sends the file, and SuppressContent then stops the page's own markup from
                ' being added to the download.
                res.Flush()
                res.SuppressContent = True

            Catch ex As Exception
                ' On failure, the headers are cleared and UTF-8 is restored so the page renders
                ' normally, with the error text in MSG_STR and MSG_KBN set to 1.
                Response.ClearHeaders()
                Response.ContentEncoding = Encoding.UTF8
                MSG_STR.Value = "ERR:" & ex.Message
                MSG_KBN.Value = "1"
            End Try
        End If


        ' After a download 処理 is empty, so this branch and the 出力処理 branch are both skipped.
        If 処理.Value = "確認処理" Then
            処理.Value = ""
            確認MES1.Text = "　　　　実行してもよろしいですか？"
            確認MES2.Text = ""

            確認番号.Value = 1

            実行MES.Text = "月報Ａ表"

            確認YesNo.Show()

        Else
            ' Each 出力処理 postback runs exactly one step. After a successful intermediate step, 処理
            ' stays 出力処理, so the next Button3 postback continues with the step code saved in 継続番号.
            If 処理.Value = "出力処理" Then
                ' Input checks run only at the start of a run, step 000. Later steps use the same
                ' hidden-field values without checking them again.
                If 継続番号.Value = "000" Then
                    If 事業月報出力チェック() = False Then
                        ' Hides the running dialog but leaves 処理 as 出力処理. The export failure path
                        ' below also clears 処理.
                        Me.実行中.Hide()

                        Exit Sub
                    End If
                End If

                ' Returns True both for an intermediate step and for the final one. The final step
                ' also sets 処理 to ダウンロード, which the next postback acts on.
                If 事業月報出力_切断対策() = False Then
                    Me.実行中.Hide()
                    処理.Value = ""
                    Exit Sub
                End If
            Else
                処理.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the dialog's confirm button. Confirm number 1 sets 処理 to 出力処理 and resets 継続番号 to
    ''' 000, so the next Button3 postback starts a full run from the first step.
    ''' </summary>
    Private Sub 確認処理(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If 確認番号.Value = "1" Then
            処理.Value = "出力処理"
            継続番号.Value = "000"
        End If

    End Sub


    Protected Sub 終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了.Click
        ' Goes back to the menu URL that MIENAI_SET_FIRST copied from pm.gmenu into the hidden
        ' menu field.
        Response.Redirect(menu.Value)
    End Sub
    ''' <summary>
    ''' First-load setup. It reads the 運用環境 settings through cm.Refer into hidden fields, fills the
    ''' user, menu and month fields from pm, shows the month in the Japanese era via cm.GetWareki
    ''' and looks up the prefecture name. It then sets the checkbox defaults with SKIP_FLG held
    ''' True, and a snapshot saved by MIENAI_SAVE, when present, replaces those defaults.
    ''' </summary>
    Private Sub MIENAI_SET_FIRST()

        bodyid.Style("background-color") = "#F0F8F1"
        '--------------------------------------------------------------------
        '  ﾈｯﾄﾜｰｸ対応ﾁｪｯｸ
        '--------------------------------------------------------------------
        運用.Value = cm.Refer("運用環境", "SYSTEM", "", "")
        ﾈｯﾄ選択.Value = cm.Refer("運用環境", "NETSELECT", "", "")
        NETREPORT.Value = cm.Refer("運用環境", "NETREPORT", "", "")
        NETWORK.Value = cm.Refer("運用環境", "NETWORK", "", "")
        HSCD.Value = cm.Refer("運用環境", "HSCD", "", "")
        TNAME.ReadOnly = True
        ' Both branches hide the network checkbox unless NETWORK is 1. 運用 itself matters later,
        ' for validation and for the LZH file name.
        If 運用.Value = "2" Then
            If NETWORK.Value <> "1" Then ﾈｯﾄﾜｰｸ対応.Visible = False
        Else
            If NETWORK.Value <> "1" Then ﾈｯﾄﾜｰｸ対応.Visible = False
        End If

        userid.Value = pm.guserid
        menu.Value = pm.gmenu
        ｽｳﾁ16.Value = pm.gikbn1
        ｽｳﾁ18.Value = pm.gikbn2
        ' TUKI gets the Date converted to text. The export later checks it with IsDate, parses it
        ' with Date.Parse and compares it as a string, so the text format of this value matters
        ' downstream.
        TUKI.Value = pm.gﾈﾝｹﾞﾂ

        年月.Text = cm.GetWareki(pm.gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & pm.gﾈﾝｹﾞﾂ.ToString("M月")
        ' Formats the code as two digits, e.g. 7 becomes 07. The same text is used in the TCD
        ' filter for the name lookup and later becomes tc in the output file names.
        TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        TNAME.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")


        SKIP_FLG = True
        ﾈｯﾄﾜｰｸ対応.Checked = True
        入出1.Checked = True
        入出2.Checked = False

        ' Picks the default content choice from the target month. yyyyMM as an integer at or below
        ' cSwitchingYear_OutputData checks 内容1; any later month checks 内容2.
        If Integer.Parse(pm.gﾈﾝｹﾞﾂ.ToString("yyyyMM")) <= cSwitchingYear_OutputData Then
            内容1.Checked = True
            内容2.Checked = False
            内容1_SV.Value = "1"
            内容2_SV.Value = "0"
        Else
            内容1.Checked = False
            内容2.Checked = True
            内容1_SV.Value = "0"
            内容2_SV.Value = "1"
        End If
        報告対象保険者選択.Enabled = True

        ' Choices saved before the transfer to the selection page replace the defaults just set.
        If Not Session("GFDMENU2") Is Nothing Then
            MIENAI_LOAD()
        End If
        SKIP_FLG = False

        処理1.Text = "国への提出データを作成します。"


    End Sub

    ''' <summary>
    ''' Stores the three checkbox states in a new Param_Struct and replaces any earlier
    ''' Session("GFDMENU2") entry, so only one snapshot exists at a time. MIENAI_LOAD reads it back
    ''' when this page loads again.
    ''' </summary>
    Private Sub MIENAI_SAVE()
        Dim param As Param_Struct = New Param_Struct
        If ﾈｯﾄﾜｰｸ対応.Checked() = True Then
            param.ﾈｯﾄﾜｰｸ対応_SV = "1"
        Else
            param.ﾈｯﾄﾜｰｸ対応_SV = "0"
        End If

        If 内容1.Checked() = True Then
            param.p内容1 = "1"
        Else
            param.p内容1 = "0"
        End If

        If 内容2.Checked() = True Then
            param.p内容2 = "1"
        Else
            param.p内容2 = "0"
        End If

        If Not Session("GFDMENU2") Is Nothing Then
            Session.Remove("GFDMENU2")
        End If
        Session.Add("GFDMENU2", param)

    End Sub
    ''' <summary>
    ''' Applies the snapshot from MIENAI_SAVE to the hidden _SV fields and the three checkboxes,
    ''' then removes it, so the restore happens only once after returning to this page. Does nothing
    ''' when no snapshot exists.
    ''' </summary>
    Private Sub MIENAI_LOAD()

        Dim param As Param_Struct = New Param_Struct

        SKIP_FLG = True
        If Not Session("GFDMENU2") Is Nothing Then
            param = CType(Session("GFDMENU2"), Param_Struct)

            ﾈｯﾄﾜｰｸ対応_SV.Value = param.ﾈｯﾄﾜｰｸ対応_SV
            内容1_SV.Value = param.p内容1
            内容2_SV.Value = param.p内容2

            If param.ﾈｯﾄﾜｰｸ対応_SV = "1" Then
                ﾈｯﾄﾜｰｸ対応.Checked = True
            Else
                ﾈｯﾄﾜｰｸ対応.Checked = False
            End If

            If param.p内容1 = "1" Then
                内容1.Checked = True
            Else
                内容1.Checked = False
            End If

            If param.p内容2 = "1" Then
                内容2.Checked = True
            Else
                内容2.Checked = False
            End If

            Session.Remove("GFDMENU2")
        End If
        SKIP_FLG = True

    End Sub

    ''' <summary>
    ''' Shifts a date by KAZU units chosen by pYM (Y, M or D) and returns the result as
    ''' Date.ToString text. An empty pDate comes back unchanged. An eight-character value is first
    ''' split 4/2/2 with slashes, so abcdefgh becomes abcd/ef/gh before Date.Parse. Any other pYM
    ''' leaves the date unshifted but still reformatted. Parse or CInt failures are rethrown with a
    ''' HizukeWa prefix, with the original exception as the inner one.
    ''' </summary>
    Function HIdukeWA(ByVal pDate As String, _
                           ByVal KAZU As String, _
                           ByVal pYM As String) As String

        Dim x As String = pDate
        Try
            If pDate = "" Then
                HIdukeWA = x
                Exit Function
            End If

            If Len(pDate) = 8 Then
                pDate = modString.Mid(pDate, 1, 4) & "/" & modString.Mid(pDate, 5, 2) & "/" & modString.Mid(pDate, 7, 2)
            End If
            Dim x1 As Date = Date.Parse(pDate)
            If pYM = "Y" Then
                x1 = x1.AddYears(CInt(KAZU))
            End If
            If pYM = "M" Then
                x1 = x1.AddMonths(CInt(KAZU))
            End If
            If pYM = "D" Then
                x1 = x1.AddDays(CInt(KAZU))
            End If
            x = x1.ToString

            HIdukeWA = x

        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Checks a new run before any extraction. Each failure puts a message in MSG_STR, sets MSG_KBN
    ''' to 1 and returns False: 運用 3 needs a non-empty, non-zero HSCD; TCD must be filled; TUKI must
    ''' be filled and pass IsDate. The checks run in that order and stop at the first failure.
    ''' </summary>
    Private Function 事業月報出力チェック() As Boolean
        Dim tc As String = ""
        Dim tukiStr As String = ""


        事業月報出力チェック = False

        tc = Val(TCD.Text).ToString("00")

        tukiStr = TUKI.Value

        ' For any 運用 other than 2, the LZH name later includes HSCD + 900; this check requires
        ' HSCD for 運用 3.
        If 運用.Value = "3" And (HSCD.Value = "" Or HSCD.Value = "0") Then
            MSG_STR.Value = "支庁番号が設定されていません。" & vbCrLf & vbCrLf & "運用環境設定画面にて、支庁番号を入力して下さい。"
            MSG_KBN.Value = "1"
            事業月報出力チェック = False
            Exit Function
        End If

        If TCD.Text = "" Then
            MSG_STR.Value = "都道府県番号が未入力です。" & vbCrLf & vbCrLf & "事業月報データの作成を中止します。"
            MSG_KBN.Value = "1"
            事業月報出力チェック = False
            Exit Function
        End If


        If tukiStr = "" Then
            MSG_STR.Value = "対象年月が未入力です。" & vbCrLf & vbCrLf & "事業月報データの作成を中止します。"
            MSG_KBN.Value = "1"
            事業月報出力チェック = False
            Exit Function
        End If

        If IsDate(tukiStr) = False Then
            MSG_STR.Value = "対象年月に誤りがあります。"
            MSG_KBN.Value = "1"
            事業月報出力チェック = False
            Exit Function
        End If

        事業月報出力チェック = True

    End Function
    ''' <summary>
    ''' Runs one extraction step per call, so a long export is split across several requests. Step
    ''' 000 starts with empty arrays and moves on to A01. Later steps restore the rows from
    ''' Session("clsFpdG"), call the DG method named by 継続番号, advance the code and store the rows
    ''' back. Once the code reaches END, the method writes, renames, optionally compresses and logs
    ''' the file, then marks it for download. Any failure returns False with MSG_STR set.
    ''' </summary>
    Private Function 事業月報出力_切断対策() As Boolean

        Dim cm As New ClsCommon
        Dim gclass As New GanClass

        Dim fpd As New FPDCLASSg

        Dim clsFpdG As tag_FD = New tag_FD

        Dim idxx As Integer = 0

        Dim tc As String = ""
        Dim tukiStr As String = ""
        Dim OutputFileName As String = ""
        Dim ZOutputFileName As String = ""
        Dim LzhFileName As String = ""
        Dim isRecordFetched As Boolean = False

        Dim 識別区分 As String


        事業月報出力_切断対策 = False


        tc = Val(TCD.Text).ToString("00")

        識別区分 = ""

        tukiStr = TUKI.Value

        Dim clsFpdGStr As String

        clsFpdGStr = 継続番号.Value

        ' Code 000 starts a new run. The arrays are reset to a single slot 0 and DCNT to 0, and
        ' 継続番号 goes straight to A01, so this same call already runs the first A step.
        If clsFpdGStr = "000" Then

            fpd.DCNT = 0
            ReDim fpd.ary(0)
            ReDim Preserve fpd.keys0(0)
            ReDim Preserve fpd.keys1(0)
            ReDim Preserve fpd.keys2(0)
            ReDim Preserve fpd.keys3(0)
            ReDim Preserve fpd.keys4(0)
            ReDim Preserve fpd.keys5(0)

            継続番号.Value = "A01"
        Else
            ' A continuation step without the session entry cannot rebuild the rows gathered so
            ' far, so the run stops with a session error instead of going on with empty arrays.
            If Session("clsFpdG") Is Nothing Then
                MSG_STR.Value = "セッション異常。処理を中止します。"
                MSG_KBN.Value = "1"
                事業月報出力_切断対策 = False
                Exit Function
            End If
            clsFpdG = CType(Session("clsFpdG"), tag_FD)

            fpd.DCNT = clsFpdG.DCNT
            fpd.ary = clsFpdG.ary
            fpd.keys0 = clsFpdG.keys0
            fpd.keys1 = clsFpdG.keys1
            fpd.keys2 = clsFpdG.keys2
            fpd.keys3 = clsFpdG.keys3
            fpd.keys4 = clsFpdG.keys4
            fpd.keys5 = clsFpdG.keys5

            ' Removed right after the restore; the code below adds it back only once this step has
            ' run without an exception.
            Session.Remove("clsFpdG")

        End If

        Dim sw As IO.StreamWriter = Nothing
        Try
            ' Each step opens a new connection. isRecordFetched tells the Finally block to
            ' disconnect, including on the early Exit Function paths.
            fpd.db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            isRecordFetched = True



            ' Exactly one DG method runs per call, with the month passed as both range arguments
            ' and 識別区分 still empty. A code with no matching Case runs nothing but is still
            ' advanced below.
            Select Case 継続番号.Value
                Case "A01"
                    fpd.DGAOS01(tukiStr, tukiStr, tc, 識別区分)

                Case "A02"
                    fpd.DGAOS02(tukiStr, tukiStr, tc, 識別区分)
                Case "A03"
                    fpd.DGAOS03(tukiStr, tukiStr, tc, 識別区分)
                Case "A04"
                    fpd.DGAOS04(tukiStr, tukiStr, tc, 識別区分)
                Case "A05"
                    fpd.DGAOS05(tukiStr, tukiStr, tc, 識別区分)
                Case "A06"
                    fpd.DGAOS06(tukiStr, tukiStr, tc, 識別区分)
                Case "A07"
                    fpd.DGAOS07(tukiStr, tukiStr, tc, 識別区分)
                Case "A08"
                    fpd.DGAOS08(tukiStr, tukiStr, tc, 識別区分)
                Case "A09"
                    fpd.DGAOS09(tukiStr, tukiStr, tc, 識別区分)
                Case "A10"
                    fpd.DGAOS10(tukiStr, tukiStr, tc, 識別区分)
                Case "A11"
                    fpd.DGAOS11(tukiStr, tukiStr, tc, 識別区分)
                Case "A12"
                    fpd.DGAOS12(tukiStr, tukiStr, tc, 識別区分)
                Case "A13"
                    fpd.DGAOS13(tukiStr, tukiStr, tc, 識別区分)
                Case "A14"
                    fpd.DGAOS14(tukiStr, tukiStr, tc, 識別区分)
                Case "A15"
                    fpd.DGAOS15(tukiStr, tukiStr, tc, 識別区分)
                Case "C01"
                    fpd.DGCOS01(tukiStr, tukiStr, tc, 識別区分)
                Case "C02"
                    fpd.DGCOS02(tukiStr, tukiStr, tc, 識別区分)
                Case "C03"
                    fpd.DGCOS03(tukiStr, tukiStr, tc, 識別区分)
                Case "C04"
                    fpd.DGCOS04(tukiStr, tukiStr, tc, 識別区分)
                Case "C05"
                    fpd.DGCOS05(tukiStr, tukiStr, tc, 識別区分)
                Case "C06"
                    fpd.DGCOS06(tukiStr, tukiStr, tc, 識別区分)
                Case "C07"
                    fpd.DGCOS07(tukiStr, tukiStr, tc, 識別区分)
                Case "C08"
                    fpd.DGCOS08(tukiStr, tukiStr, tc, 識別区分)
                Case "C09"
                    fpd.DGCOS09(tukiStr, tukiStr, tc, 識別区分)
                Case "C10"
                    fpd.DGCOS10(tukiStr, tukiStr, tc, 識別区分)
                Case "C11"
                    fpd.DGCOS11(tukiStr, tukiStr, tc, 識別区分)
                Case "C12"
                    fpd.DGCOS12(tukiStr, tukiStr, tc, 識別区分)
                Case "C13"
                    fpd.DGCOS13(tukiStr, tukiStr, tc, 識別区分)
                Case "C14"
                    fpd.DGCOS14(tukiStr, tukiStr, tc, 識別区分)
                Case "C15"
                    fpd.DGCOS15(tukiStr, tukiStr, tc, 識別区分)
                Case "C16"
                    fpd.DGCOS16(tukiStr, tukiStr, tc, 識別区分)
                Case "C17"
                    fpd.DGCOS17(tukiStr, tukiStr, tc, 識別区分)
                Case "C18"
                    fpd.DGCOS18(tukiStr, tukiStr, tc, 識別区分)
                Case "C19"
                    fpd.DGCOS19(tukiStr, tukiStr, tc, 識別区分)
                Case "C20"
                    fpd.DGCOS20(tukiStr, tukiStr, tc, 識別区分)
                Case "C21"
                    fpd.DGCOS21(tukiStr, tukiStr, tc, 識別区分)
                Case "C22"
                    fpd.DGCOS22(tukiStr, tukiStr, tc, 識別区分)
                Case "C23"
                    fpd.DGCOS23(tukiStr, tukiStr, tc, 識別区分)
                Case "C24"
                    fpd.DGCOS24(tukiStr, tukiStr, tc, 識別区分)
                Case "C25"
                    fpd.DGCOS25(tukiStr, tukiStr, tc, 識別区分)
                Case "C26"
                    fpd.DGCOS26(tukiStr, tukiStr, tc, 識別区分)
                Case "C27"
                    fpd.DGCOS27(tukiStr, tukiStr, tc, 識別区分)
                Case "C28"
                    fpd.DGCOS28(tukiStr, tukiStr, tc, 識別区分)
                Case "C29"
                    fpd.DGCOS29(tukiStr, tukiStr, tc, 識別区分)
                Case "C30"
                    fpd.DGCOS30(tukiStr, tukiStr, tc, 識別区分)
                Case "C31"
                    fpd.DGCOS31(tukiStr, tukiStr, tc, 識別区分)
                Case "C32"
                    fpd.DGCOS32(tukiStr, tukiStr, tc, 識別区分)
                Case "C33"
                    fpd.DGCOS33(tukiStr, tukiStr, tc, 識別区分)
                Case "C34"
                    fpd.DGCOS34(tukiStr, tukiStr, tc, 識別区分)
                Case "C35"
                    fpd.DGCOS35(tukiStr, tukiStr, tc, 識別区分)
                Case "C36"
                    fpd.DGCOS36(tukiStr, tukiStr, tc, 識別区分)
                Case "C37"
                    fpd.DGCOS37(tukiStr, tukiStr, tc, 識別区分)
                Case "C38"
                    fpd.DGCOS38(tukiStr, tukiStr, tc, 識別区分)
                Case "C39"
                    fpd.DGCOS39(tukiStr, tukiStr, tc, 識別区分)
                Case "C40"
                    fpd.DGCOS40(tukiStr, tukiStr, tc, 識別区分)
                Case "C41"
                    fpd.DGCOS41(tukiStr, tukiStr, tc, 識別区分)
                Case "C42"
                    fpd.DGCOS42(tukiStr, tukiStr, tc, 識別区分)
                Case "C43"
                    fpd.DGCOS43(tukiStr, tukiStr, tc, 識別区分)
                Case "C44"
                    fpd.DGCOS44(tukiStr, tukiStr, tc, 識別区分)
                Case "C45" '2016/8単体DG再生作成
                    fpd.DGCOS45(tukiStr, tukiStr, tc, 識別区分)

                Case "E01"
                    fpd.DGEOS01(tukiStr, tukiStr, tc, 識別区分)
                Case "E02"
                    fpd.DGEOS02_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E03"
                    fpd.DGEOS03_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E04"
                    fpd.DGEOS04_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E05"
                    fpd.DGEOS05_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E06"
                    fpd.DGEOS06_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E07"
                    fpd.DGEOS07(tukiStr, tukiStr, tc, 識別区分)
                Case "E08"
                    fpd.DGEOS08(tukiStr, tukiStr, tc, 識別区分)
                Case "E09"
                    fpd.DGEOS09_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E10"
                    fpd.DGEOS10_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E11"
                    fpd.DGEOS11_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E12"
                    fpd.DGEOS12_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E13"
                    fpd.DGEOS13_A(tukiStr, tukiStr, tc, 識別区分)
                Case "E14"
                    fpd.DGEOS14(tukiStr, tukiStr, tc, 識別区分)
                Case "E15"
                    fpd.DGEOS15(tukiStr, tukiStr, tc, 識別区分)

                Case "F01"
                    fpd.DGFOS01(tukiStr, tukiStr, tc, 識別区分)
                Case "F02"
                    fpd.DGFOS02(tukiStr, tukiStr, tc, 識別区分)
                Case "F03"
                    fpd.DGFOS03(tukiStr, tukiStr, tc, 識別区分)
                Case "F04"
                    fpd.DGFOS04(tukiStr, tukiStr, tc, 識別区分)
                Case "F05"
                    fpd.DGFOS05(tukiStr, tukiStr, tc, 識別区分)
                Case "F06"
                    fpd.DGFOS06(tukiStr, tukiStr, tc, 識別区分)
                Case "F07"
                    fpd.DGFOS07(tukiStr, tukiStr, tc, 識別区分)
                Case "F08"
                    fpd.DGFOS08(tukiStr, tukiStr, tc, 識別区分)
                Case "F09"
                    fpd.DGFOS09(tukiStr, tukiStr, tc, 識別区分)
                Case "F10"
                    fpd.DGFOS10(tukiStr, tukiStr, tc, 識別区分)
                Case "F11"
                    fpd.DGFOS11(tukiStr, tukiStr, tc, 識別区分)
                Case "F12"
                    fpd.DGFOS12(tukiStr, tukiStr, tc, 識別区分)
                Case "F13"
                    fpd.DGFOS13(tukiStr, tukiStr, tc, 識別区分)
                Case "F14"
                    fpd.DGFOS14(tukiStr, tukiStr, tc, 識別区分)
                Case "F15"
                    fpd.DGFOS15(tukiStr, tukiStr, tc, 識別区分)
                Case "F16"
                    fpd.DGFOS16(tukiStr, tukiStr, tc, 識別区分)
                Case "F17"
                    fpd.DGFOS17(tukiStr, tukiStr, tc, 識別区分)
                Case "F18"
                    fpd.DGFOS18(tukiStr, tukiStr, tc, 識別区分)
                Case "F19"
                    fpd.DGFOS19(tukiStr, tukiStr, tc, 識別区分)
                Case "F20"
                    fpd.DGFOS20(tukiStr, tukiStr, tc, 識別区分)
                Case "F21"
                    fpd.DGFOS21(tukiStr, tukiStr, tc, 識別区分)
                Case "F22"
                    fpd.DGFOS22(tukiStr, tukiStr, tc, 識別区分)
                Case "F23"
                    fpd.DGFOS23(tukiStr, tukiStr, tc, 識別区分)
                Case "F24"
                    fpd.DGFOS24(tukiStr, tukiStr, tc, 識別区分)
                Case "F25"
                    fpd.DGFOS25(tukiStr, tukiStr, tc, 識別区分)
                Case "F26"
                    fpd.DGFOS26(tukiStr, tukiStr, tc, 識別区分)
                Case "F27"
                    fpd.DGFOS27(tukiStr, tukiStr, tc, 識別区分)
                Case "F28"
                    fpd.DGFOS28(tukiStr, tukiStr, tc, 識別区分)
                Case "F29"
                    fpd.DGFOS29(tukiStr, tukiStr, tc, 識別区分)
                Case "F30"
                    fpd.DGFOS30(tukiStr, tukiStr, tc, 識別区分)
                Case "F31"
                    fpd.DGFOS31(tukiStr, tukiStr, tc, 識別区分)
                Case "F32"
                    fpd.DGFOS32(tukiStr, tukiStr, tc, 識別区分)
                Case "F33"
                    fpd.DGFOS33(tukiStr, tukiStr, tc, 識別区分)
                Case "F34"
                    fpd.DGFOS34(tukiStr, tukiStr, tc, 識別区分)
                Case "F35"
                    fpd.DGFOS35(tukiStr, tukiStr, tc, 識別区分)
                Case "F36"
                    fpd.DGFOS36(tukiStr, tukiStr, tc, 識別区分)
                Case "F37"
                    fpd.DGFOS37(tukiStr, tukiStr, tc, 識別区分)
                Case "F38"
                    fpd.DGFOS38(tukiStr, tukiStr, tc, 識別区分)
                Case "F39"
                    fpd.DGFOS39(tukiStr, tukiStr, tc, 識別区分)
                Case "F40"
                    fpd.DGFOS40(tukiStr, tukiStr, tc, 識別区分)

            End Select
            ' Advances the step code. The last step of a table jumps to the first of the next (A15
            ' to C01, E15 to F01), C45 goes to E01 or straight to END depending on TUKI, and F40
            ' ends the run. Otherwise the two digits go up by one: for C07, Val("07") is 7, plus 1
            ' is 8, and formatting with 00 gives C08. A09 likewise becomes A10.
            Select Case 継続番号.Value
                Case "A15"
                    継続番号.Value = "C01"
                    実行MES.Text = "月報Ｃ表"
                Case "C45"
                    ' Compares TUKI's text with the cut-off as strings, which relies on a
                    ' zero-padded year-first date format. For a month at or after the cut-off, all
                    ' E steps are skipped.
                    If TUKI.Value < "2026/04/01" Then
                        継続番号.Value = "E01"
                        実行MES.Text = "月報Ｅ表"
                    Else
                        '2026/4より月報Eは廃止
                        継続番号.Value = "END"
                        実行MES.Text = ""
                    End If
                Case "E15"
                    継続番号.Value = "F01"
                    実行MES.Text = "月報Ｆ表"
                Case "F40"
                    継続番号.Value = "END"
                    実行MES.Text = ""
                Case Else
                    継続番号.Value = 継続番号.Value.Substring(0, 1) & (Val(継続番号.Value.Substring(1, 2)) + 1).ToString("00")

            End Select

            ' Intermediate steps put the arrays back into session for the next request. The END
            ' step keeps them local and goes straight on to writing.
            If 継続番号.Value <> "END" Then
                If Session("clsFpdG") IsNot Nothing Then
                    Session.Remove("clsFpdG")
                End If

                clsFpdG.DCNT = fpd.DCNT
                clsFpdG.ary = fpd.ary
                clsFpdG.keys0 = fpd.keys0
                clsFpdG.keys1 = fpd.keys1
                clsFpdG.keys2 = fpd.keys2
                clsFpdG.keys3 = fpd.keys3
                clsFpdG.keys4 = fpd.keys4
                clsFpdG.keys5 = fpd.keys5

                Session.Add("clsFpdG", clsFpdG)
            End If


            If 継続番号.Value = "END" Then

                Dim outCnt As Long = 0

                ' No rows after all steps, so the run stops before any file is created. The
                ' Finally block still disconnects.
                If fpd.DCNT = 0 Then
                    MSG_STR.Value = "出力するデータがありません。" & vbCrLf & vbCrLf & "再度やり直して下さい。"
                    MSG_KBN.Value = "1"
                    事業月報出力_切断対策 = False
                    Exit Function
                End If

                Dim workPath As String = ConfigurationManager.AppSettings("WorkPath")
                ' The working file name carries tc and the current date and time, e.g. tc 07 gives
                ' /DATA_07000_ followed by the date and time stamps. The leading slash joins it
                ' directly onto WorkPath.
                OutputFileName = "/DATA_" & tc & "000_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss")

                ' Code page 932 is Shift_JIS, the same encoding the download response declares.
                Dim enc As Encoding = Encoding.GetEncoding(932)
                sw = New IO.StreamWriter(workPath & OutputFileName, False, enc)


                ' Builds each row's sort key by joining keys1 to keys5; for example x, y, z,
                ' empty, empty gives xyz. keys0 is emptied first, so a key left over from an
                ' earlier step is not doubled.
                For idxx = 1 To fpd.DCNT
                    fpd.keys0(idxx) = ""
                    fpd.keys0(idxx) &= fpd.keys1(idxx)
                    fpd.keys0(idxx) &= fpd.keys2(idxx)
                    fpd.keys0(idxx) &= fpd.keys3(idxx)
                    fpd.keys0(idxx) &= fpd.keys4(idxx)
                    fpd.keys0(idxx) &= fpd.keys5(idxx)
                Next
                ' Sorts ary together with keys0, so rows follow key order. All later loops walk
                ' indices 1 to DCNT of the sorted arrays.
                Array.Sort(fpd.keys0, fpd.ary)

                '全体
                If tukiStr < "2018/04/01" Then
                    ' Older layout. Rows are written in groups chosen by the three-character code
                    ' at positions 8-10: first 000, then 999, then 888, and with 内容2 also 300-887
                    ' and then 001-299. Each group is a separate pass over the whole array, so the
                    ' file is ordered by group first and by key within a group.
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" Then
                            識別区分 = fpd.ary(idxx).Substring(11, 2)
                            ' In the 000 group, the two characters at 11-12 decide: rows tagged C
                            ' and a space are left out, rows tagged E and a space go through the
                            ' month filter, and all other rows are written.
                            Select Case 識別区分
                                Case "E "
                                    ' For April and May targets, an E-space row is written only
                                    ' when its first two characters equal characters 2-3; in other
                                    ' months every E-space row is written. The same filter recurs
                                    ' in each group below.
                                    If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                        If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Case "C " 'C01飛び地OnImport 国保分はソートバッチDGBATチェック対象
                                Case Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                            End Select
                        End If
                    Next
                    ' The writer is closed after each group and reopened with append True, so
                    ' every group adds to the same file.
                    sw.Close()

                    sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                    '■被保険者計
                    For idxx = 1 To fpd.DCNT
                        ' The 999 group uses the same E-space month filter but has no C exclusion,
                        ' so C rows with code 999 are written here.
                        If fpd.ary(idxx).Substring(8, 3) = "999" Then
                            識別区分 = fpd.ary(idxx).Substring(11, 2)
                            If 識別区分 = "E " Then
                                If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                    If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            Else
                                sw.WriteLine(fpd.ary(idxx))
                                outCnt += 1
                            End If
                        End If
                    Next
                    sw.Close()

                    sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "888" Then
                            識別区分 = fpd.ary(idxx).Substring(11, 2)
                            If 識別区分 = "E " Then
                                If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                    If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            Else
                                sw.WriteLine(fpd.ary(idxx))
                                outCnt += 1
                            End If
                        End If
                    Next
                    sw.Close()

                    If 内容2.Checked = True Then
                        '後期高齢含む
                        sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                        For idxx = 1 To fpd.DCNT
                            ' The range test compares three-character strings. It orders like
                            ' numbers only because the codes are zero-padded; e.g. 450 lies
                            ' between 300 and 887.
                            If fpd.ary(idxx).Substring(8, 3) >= "300" And fpd.ary(idxx).Substring(8, 3) <= "887" Then
                                識別区分 = fpd.ary(idxx).Substring(11, 2)
                                If 識別区分 = "E " Then
                                    If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                        If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            End If
                        Next
                        sw.Close()
                    End If

                    If 内容2.Checked = True Then
                        '　前期高齢者
                        sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                        For idxx = 1 To fpd.DCNT
                            If fpd.ary(idxx).Substring(8, 3) >= "001" And fpd.ary(idxx).Substring(8, 3) <= "299" Then
                                識別区分 = fpd.ary(idxx).Substring(11, 2)
                                If 識別区分 = "E " Then
                                    If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                        If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            End If
                        Next
                        sw.Close()
                    End If
                Else
                    ' Newer layout. Groups are chosen by both the code at 8-10 and the table
                    ' letter at position 11, in the order A000, A999, A888, C999, C888, E000,
                    ' F000, all into the writer opened above. Rows outside these pairs are reached
                    ' only by the 内容2 pass below.
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" And fpd.ary(idxx).Substring(11, 1) = "A" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "999" And fpd.ary(idxx).Substring(11, 1) = "A" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "888" And fpd.ary(idxx).Substring(11, 1) = "A" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "999" And fpd.ary(idxx).Substring(11, 1) = "C" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "888" And fpd.ary(idxx).Substring(11, 1) = "C" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next

                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" And fpd.ary(idxx).Substring(11, 1) = "E" Then
                            If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                ' In April and May, an E row also passes when it starts with 31
                                ' and has 0105 at positions 2-5. And binds tighter than Or, so the
                                ' test reads: first two characters equal 2-3, Or both of the other
                                ' tests hold.
                                If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Or _
                                    fpd.ary(idxx).Substring(2, 4) = "0105" And fpd.ary(idxx).Substring(0, 2) = "31" Then
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            Else
                                sw.WriteLine(fpd.ary(idxx))
                                outCnt += 1
                            End If
                        End If
                    Next


                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" And fpd.ary(idxx).Substring(11, 1) = "F" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next

                    ' Closes the base groups before the optional 内容2 pass, which reopens the file
                    ' with append True.
                    sw.Close()


                    If 内容2.Checked = True Then
                        '後期高齢含む
                        sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)

                        ' Re-keys every row as table letter + characters 0-1 + code 8-10 +
                        ' characters 13-14, then re-sorts. The remaining rows come out grouped by
                        ' letter, then by characters 0-1, then by code. Example: letter C, 12 at
                        ' 0-1, code 450 and 01 at 13-14 give the key C1245001.
                        For idxx = 1 To fpd.DCNT
                            fpd.keys0(idxx) = fpd.ary(idxx).Substring(11, 1) & fpd.ary(idxx).Substring(0, 2) &
                                fpd.ary(idxx).Substring(8, 3) & fpd.ary(idxx).Substring(13, 2)
                        Next
                        Array.Sort(fpd.keys0, fpd.ary)

                        For idxx = 1 To fpd.DCNT

                            ' Rows with 000, 999 or 888 were handled above and are skipped here.
                            ' Every other row is written, with the same April/May test for E-space
                            ' rows.
                            Select Case fpd.ary(idxx).Substring(8, 3)
                                Case "000" 'Sonota
                                Case "999" '被保険者計
                                Case "888"
                                Case Else
                                    識別区分 = fpd.ary(idxx).Substring(11, 2)
                                    If 識別区分 = "E " Then
                                        If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then

                                            If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Or _
                                            fpd.ary(idxx).Substring(2, 4) = "0105" And fpd.ary(idxx).Substring(0, 2) = "31" Then
                                                sw.WriteLine(fpd.ary(idxx))
                                                outCnt += 1
                                            End If
                                        Else
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                            End Select
                        Next
                        sw.Close()

                    End If

                End If


                ' The filters kept no rows even though rows were gathered, so the run ends with
                ' the no-data message.
                If outCnt = 0 Then
                    MSG_STR.Value = "出力するデータがありません。" & vbCrLf & vbCrLf & "再度やり直して下さい。"
                    MSG_KBN.Value = "1"
                    事業月報出力_切断対策 = False
                    Exit Function
                End If


                '----------------------------------------------------------------
                '   切替
                '----------------------------------------------------------------

                ZOutputFileName = tc & "-" & Date.Parse(tukiStr).ToString("yyyyMM") & "-1"
                ' Gives the output its delivery name, tc-yyyyMM-1 (e.g. 07-yyyyMM-1 for tc 07), by
                ' copying with overwrite and deleting the time-stamped file. A rerun for the same
                ' month therefore replaces the earlier file of that name.
                IO.File.Copy((workPath & OutputFileName), (workPath & "/" & ZOutputFileName), True)
                IO.File.Delete(workPath & OutputFileName)
                OutputFileName = "/" & ZOutputFileName


                ' With the network option checked, the renamed file is packed into an LZH archive;
                ' without it, the plain file is offered for download.
                If ﾈｯﾄﾜｰｸ対応.Checked = True Then
                    'Lhaファイル名決定
                    If 運用.Value = "2" Then
                        'LHAファイル名決定  総括LHA
                        '　文尾"000"に変更
                        LzhFileName = "dg" & tc & "000" & Date.Parse(tukiStr).ToString("yyyyMM") & ".lzh"
                    Else
                        ' The office part is HSCD + 900 in three digits; e.g. HSCD 5 gives 905, so
                        ' the name is dg + tc + 905 + yyyyMM + .lzh. 運用 2 uses 000 in that place
                        ' instead.
                        LzhFileName = "dg" & tc & (Val(HSCD.Value) + 900).ToString("000") & Date.Parse(tukiStr).ToString("yyyyMM") & ".lzh"
                    End If


                    Dim StrCMDLINE1 As String
                    Dim StrCMDLINE2 As String
                    Dim StrCMDLINE3 As String
                    Dim StrCMDLINE4 As String

                    ' Each argument is wrapped in double quotes (Chr(34)), so a WorkPath
                    ' containing spaces still reaches LHA32.EXE as one argument per path.
                    StrCMDLINE1 = Chr(34) & "a" & Chr(34)
                    StrCMDLINE2 = Chr(34) & " -r1 -jp0 -c1 -m1 -n1" & Chr(34)
                    StrCMDLINE3 = Chr(34) & workPath & "/" & LzhFileName & Chr(34)
                    StrCMDLINE4 = Chr(34) & workPath & "/" & ZOutputFileName & Chr(34)


                    OutputFileName = "/" & LzhFileName

                    ' LHA32.EXE is started from the application's bin folder, and the request
                    ' waits for it to finish. The exit code is read before Dispose releases the
                    ' process object.
                    Dim myProcess As Process = Process.Start(
                    HttpContext.Current.Server.MapPath("./") & "/bin/LHA32.EXE", StrCMDLINE1 & " " & _
                                                                                  StrCMDLINE2 & " " & _
                                                                                  StrCMDLINE3 & " " & _
                                                                                  StrCMDLINE4)
                    myProcess.WaitForExit() 'プロセスが終了するのを待つ
                    Dim cBC_EXIT_CODE As Long = myProcess.ExitCode
                    myProcess.Dispose()
                    ' Any non-zero exit code stops the run with the text from
                    ' ErrorMessage_Unlha32; e.g. &H8019 shows the no-archive message.
                    If cBC_EXIT_CODE <> 0 Then
                        MSG_STR.Value = "ファイルの圧縮に失敗しました。ERR:" & ErrorMessage_Unlha32(cBC_EXIT_CODE)
                        MSG_KBN.Value = "1"
                        事業月報出力_切断対策 = False
                        Exit Function
                    End If

                    ' The plain file is deleted only after a successful pack, leaving just the
                    ' .lzh to download.
                    IO.File.Delete(workPath & "/" & ZOutputFileName)
                End If



                ' Logs the completed output, then calls GSK完 with the numeric prefecture code and
                ' the target month as a Date.
                cm.Log_Put(userid.Value, tukiStr, tukiStr, "都道府県計", "事業月報", "国へのデータ出力処理（正常終了）", "")

                gclass.GSK完(CInt(tc), CDate(tukiStr))

                ' Disconnects here and clears the flag, so the Finally block does not disconnect a
                ' second time.
                If isRecordFetched Then
                    isRecordFetched = False
                    fpd.db.Disconnect()
                End If


                ' Records the file for the download branch of Button3_Click. DWNAME keeps the
                ' leading slash, and the session value is built as WorkPath, a backslash and the
                ' bare name, which is the same form Button3_Click rebuilds for its comparison.
                DWPATH.Value = workPath
                DWNAME.Value = OutputFileName
                Session.Item("GFDMENU2_DWPATH") = workPath & "\" & Path.GetFileName(OutputFileName)
                処理.Value = "ダウンロード"
            End If

            事業月報出力_切断対策 = True
        Catch ex As Exception
            ' Any exception ends the run with its message. In a continuation step, the session
            ' entry was already removed, so continuing would fail the session check; a new run
            ' starts again from 000.
            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"
            事業月報出力_切断対策 = False
            Exit Function
        Finally
            ' Disposes the writer on every exit path, including an exception in the middle of a
            ' write group, and disconnects unless the success path already did.
            If sw IsNot Nothing Then sw.Dispose()
            If isRecordFetched Then
                fpd.db.Disconnect()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Single-request form of the export. It repeats the checks of 事業月報出力チェック and, when 入出1 is
    ''' checked, runs every A, C, E and F extraction in one go. It then sorts, filters, renames,
    ''' optionally compresses and logs the same way as the END step of 事業月報出力_切断対策. It never skips
    ''' the E steps by month, and it sets only DWPATH and DWNAME, not 処理 or the session download
    ''' path.
    ''' </summary>
    Private Function 事業月報出力() As Boolean


        Dim cm As New ClsCommon
        Dim gclass As New GanClass

        Dim fpd As New FPDCLASSg

        Dim idxx As Integer = 0

        Dim tc As String = ""
        Dim tukiStr As String = ""
        Dim OutputFileName As String = ""
        Dim ZOutputFileName As String = ""
        Dim LzhFileName As String = ""
        Dim isRecordFetched As Boolean = False

        Dim 識別区分 As String


        事業月報出力 = False


        Dim sw As IO.StreamWriter = Nothing
        Try

            tc = Val(TCD.Text).ToString("00")

            識別区分 = ""

            tukiStr = TUKI.Value


            ' Same checks and messages as 事業月報出力チェック, in the same order, but inside the Try.
            If 運用.Value = "3" And (HSCD.Value = "" Or HSCD.Value = "0") Then
                MSG_STR.Value = "支庁番号が設定されていません。" & vbCrLf & vbCrLf & "運用環境設定画面にて、支庁番号を入力して下さい。"
                MSG_KBN.Value = "1"
                事業月報出力 = False
                Exit Function
            End If

            If TCD.Text = "" Then
                MSG_STR.Value = "都道府県番号が未入力です。" & vbCrLf & vbCrLf & "事業月報データの作成を中止します。"
                MSG_KBN.Value = "1"
                事業月報出力 = False
                Exit Function
            End If


            If tukiStr = "" Then
                MSG_STR.Value = "対象年月が未入力です。" & vbCrLf & vbCrLf & "事業月報データの作成を中止します。"
                MSG_KBN.Value = "1"
                事業月報出力 = False
                Exit Function
            End If

            If IsDate(tukiStr) = False Then
                MSG_STR.Value = "対象年月に誤りがあります。"
                MSG_KBN.Value = "1"
                事業月報出力 = False
                Exit Function
            End If

            ' With 入出1 unchecked the whole block is skipped, and the function returns True without
            ' producing any output.
            If 入出1.Checked = True Then

                fpd.DCNT = 0
                ReDim fpd.ary(0)
                ReDim Preserve fpd.keys0(0)
                ReDim Preserve fpd.keys1(0)
                ReDim Preserve fpd.keys2(0)
                ReDim Preserve fpd.keys3(0)
                ReDim Preserve fpd.keys4(0)
                ReDim Preserve fpd.keys5(0)
                fpd.db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
                isRecordFetched = True

                ' All steps run in sequence on one connection and add to fpd; nothing is kept in
                ' session between them.
                fpd.DGAOS01(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS02(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS03(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS04(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS05(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS06(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS07(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS08(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS09(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS10(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS11(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS12(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS13(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS14(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGAOS15(tukiStr, tukiStr, tc, 識別区分)

                fpd.DGCOS01(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS02(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS03(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS04(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS05(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS06(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS07(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS08(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS09(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS10(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS11(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS12(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS13(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS14(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS15(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS16(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS17(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS18(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS19(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS20(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS21(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS22(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS23(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS24(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS25(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS26(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS27(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS28(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS29(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS30(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS31(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS32(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS33(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS34(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS35(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS36(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS37(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS38(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS39(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS40(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS41(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS42(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS43(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS44(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGCOS45(tukiStr, tukiStr, tc, 識別区分)


                fpd.DGEOS01(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS02_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS03_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS04_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS05_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS06_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS07(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS08(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS09_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS10_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS11_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS12_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS13_A(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS14(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGEOS15(tukiStr, tukiStr, tc, 識別区分)

                fpd.DGFOS01(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS02(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS03(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS04(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS05(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS06(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS07(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS08(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS09(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS10(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS11(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS12(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS13(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS14(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS15(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS16(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS17(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS18(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS19(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS20(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS21(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS22(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS23(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS24(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS25(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS26(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS27(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS28(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS29(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS30(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS31(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS32(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS33(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS34(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS35(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS36(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS37(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS38(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS39(tukiStr, tukiStr, tc, 識別区分)
                fpd.DGFOS40(tukiStr, tukiStr, tc, 識別区分)


                Dim outCnt As Long = 0

                If fpd.DCNT = 0 Then
                    MSG_STR.Value = "出力するデータがありません。" & vbCrLf & vbCrLf & "再度やり直して下さい。"
                    MSG_KBN.Value = "1"
                    事業月報出力 = False
                    Exit Function
                End If

                Dim workPath As String = ConfigurationManager.AppSettings("WorkPath")
                OutputFileName = "/DATA_" & tc & "000_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss")

                Dim enc As Encoding = Encoding.GetEncoding(932)
                sw = New IO.StreamWriter(workPath & OutputFileName, False, enc)


                ' Joins keys1 to keys5 onto keys0 without emptying it first, so each key starts
                ' with whatever keys0 already held after the DG calls.
                For idxx = 1 To fpd.DCNT
                    fpd.keys0(idxx) &= fpd.keys1(idxx)
                    fpd.keys0(idxx) &= fpd.keys2(idxx)
                    fpd.keys0(idxx) &= fpd.keys3(idxx)
                    fpd.keys0(idxx) &= fpd.keys4(idxx)
                    fpd.keys0(idxx) &= fpd.keys5(idxx)
                Next
                Array.Sort(fpd.keys0, fpd.ary)

                '全体
                If tukiStr < "2018/04/01" Then
                    ' Same grouped writing as the older-layout branch of 事業月報出力_切断対策: codes 000,
                    ' 999 and 888, then with 内容2 the ranges 300-887 and 001-299.
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" Then
                            識別区分 = fpd.ary(idxx).Substring(11, 2)
                            Select Case 識別区分
                                Case "E "
                                    If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                        If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Case "C " 'C01飛び地OnImport 国保分はソートバッチDGBATチェック対象
                                Case Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                            End Select
                        End If
                    Next
                    sw.Close()

                    sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                    '■被保険者計
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "999" Then
                            識別区分 = fpd.ary(idxx).Substring(11, 2)
                            If 識別区分 = "E " Then
                                If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                    If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            Else
                                sw.WriteLine(fpd.ary(idxx))
                                outCnt += 1
                            End If
                        End If
                    Next
                    sw.Close()

                    sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "888" Then
                            識別区分 = fpd.ary(idxx).Substring(11, 2)
                            If 識別区分 = "E " Then
                                If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                    If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            Else
                                sw.WriteLine(fpd.ary(idxx))
                                outCnt += 1
                            End If
                        End If
                    Next
                    sw.Close()

                    If 内容2.Checked = True Then
                        '後期高齢含む
                        sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                        For idxx = 1 To fpd.DCNT
                            If fpd.ary(idxx).Substring(8, 3) >= "300" And fpd.ary(idxx).Substring(8, 3) <= "887" Then
                                識別区分 = fpd.ary(idxx).Substring(11, 2)
                                If 識別区分 = "E " Then
                                    If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                        If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            End If
                        Next
                        sw.Close()
                    End If

                    If 内容2.Checked = True Then
                        '　前期高齢者
                        sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)
                        For idxx = 1 To fpd.DCNT
                            If fpd.ary(idxx).Substring(8, 3) >= "001" And fpd.ary(idxx).Substring(8, 3) <= "299" Then
                                識別区分 = fpd.ary(idxx).Substring(11, 2)
                                If 識別区分 = "E " Then
                                    If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                        If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Then
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                                Else
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            End If
                        Next
                        sw.Close()
                    End If
                Else
                    ' Newer layout, with the same A/C/E/F group order and the same April/May E
                    ' filter as the stepwise export.
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" And fpd.ary(idxx).Substring(11, 1) = "A" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "999" And fpd.ary(idxx).Substring(11, 1) = "A" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "888" And fpd.ary(idxx).Substring(11, 1) = "A" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "999" And fpd.ary(idxx).Substring(11, 1) = "C" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next
                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "888" And fpd.ary(idxx).Substring(11, 1) = "C" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next

                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" And fpd.ary(idxx).Substring(11, 1) = "E" Then
                            If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then
                                If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Or _
                                    fpd.ary(idxx).Substring(2, 4) = "0105" And fpd.ary(idxx).Substring(0, 2) = "31" Then
                                    sw.WriteLine(fpd.ary(idxx))
                                    outCnt += 1
                                End If
                            Else
                                sw.WriteLine(fpd.ary(idxx))
                                outCnt += 1
                            End If
                        End If
                    Next


                    For idxx = 1 To fpd.DCNT
                        If fpd.ary(idxx).Substring(8, 3) = "000" And fpd.ary(idxx).Substring(11, 1) = "F" Then
                            sw.WriteLine(fpd.ary(idxx))
                            outCnt += 1
                        End If
                    Next

                    sw.Close()


                    If 内容2.Checked = True Then
                        '後期高齢含む
                        sw = New IO.StreamWriter(workPath & OutputFileName, True, enc)

                        ' Same re-key by letter, characters 0-1, code and characters 13-14,
                        ' followed by a re-sort, before the remaining codes are written.
                        For idxx = 1 To fpd.DCNT
                            fpd.keys0(idxx) = fpd.ary(idxx).Substring(11, 1) & fpd.ary(idxx).Substring(0, 2) &
                                fpd.ary(idxx).Substring(8, 3) & fpd.ary(idxx).Substring(13, 2)
                        Next
                        Array.Sort(fpd.keys0, fpd.ary)

                        For idxx = 1 To fpd.DCNT

                            Select Case fpd.ary(idxx).Substring(8, 3)
                                Case "000" 'Sonota
                                Case "999" '被保険者計
                                Case "888"
                                Case Else
                                    識別区分 = fpd.ary(idxx).Substring(11, 2)
                                    If 識別区分 = "E " Then
                                        If Date.Parse(tukiStr).ToString("MM") = "04" Or Date.Parse(tukiStr).ToString("MM") = "05" Then

                                            If fpd.ary(idxx).Substring(0, 2) = fpd.ary(idxx).Substring(2, 2) Or _
                                            fpd.ary(idxx).Substring(2, 4) = "0105" And fpd.ary(idxx).Substring(0, 2) = "31" Then
                                                sw.WriteLine(fpd.ary(idxx))
                                                outCnt += 1
                                            End If
                                        Else
                                            sw.WriteLine(fpd.ary(idxx))
                                            outCnt += 1
                                        End If
                                    Else
                                        sw.WriteLine(fpd.ary(idxx))
                                        outCnt += 1
                                    End If
                            End Select
                        Next
                        sw.Close()

                    End If

                End If


                If outCnt = 0 Then
                    MSG_STR.Value = "出力するデータがありません。" & vbCrLf & vbCrLf & "再度やり直して下さい。"
                    MSG_KBN.Value = "1"
                    事業月報出力 = False
                    Exit Function
                End If


                '----------------------------------------------------------------
                '   切替
                '----------------------------------------------------------------
                ZOutputFileName = tc & "-" & Date.Parse(tukiStr).ToString("yyyyMM") & "-1"
                ' Copies to the tc-yyyyMM-1 name with overwrite and deletes the time-stamped
                ' working file.
                IO.File.Copy((workPath & OutputFileName), (workPath & "/" & ZOutputFileName), True)
                IO.File.Delete(workPath & OutputFileName)


                If ﾈｯﾄﾜｰｸ対応.Checked = True Then
                    'Lhaファイル名決定
                    If 運用.Value = "2" Then
                        'LHAファイル名決定  総括LHA
                        '　文尾"000"に変更
                        LzhFileName = "dg" & tc & "000" & Date.Parse(tukiStr).ToString("yyyyMM") & ".lzh"
                    Else
                        ' Same office-number rule as the stepwise export; e.g. HSCD 12 gives 912.
                        LzhFileName = "dg" & tc & (Val(HSCD.Value) + 900).ToString("000") & Date.Parse(tukiStr).ToString("yyyyMM") & ".lzh"
                    End If


                    Dim StrCMDLINE1 As String
                    Dim StrCMDLINE2 As String
                    Dim StrCMDLINE3 As String
                    Dim StrCMDLINE4 As String

                    StrCMDLINE1 = Chr(34) & "a" & Chr(34)
                    StrCMDLINE2 = Chr(34) & " -r1 -jp0 -c1 -m1 -n1" & Chr(34)
                    StrCMDLINE3 = Chr(34) & workPath & "/" & LzhFileName & Chr(34)
                    StrCMDLINE4 = Chr(34) & workPath & "/" & ZOutputFileName & Chr(34)


                    OutputFileName = "/" & LzhFileName

                    ' Same quoted LHA32.EXE call from the bin folder, with the request waiting for
                    ' the process to exit.
                    Dim myProcess As Process = Process.Start(
                    HttpContext.Current.Server.MapPath("./") & "/bin/LHA32.EXE", StrCMDLINE1 & " " & _
                                                                                  StrCMDLINE2 & " " & _
                                                                                  StrCMDLINE3 & " " & _
                                                                                  StrCMDLINE4)
                    myProcess.WaitForExit() 'プロセスが終了するのを待つ
                    Dim cBC_EXIT_CODE As Long = myProcess.ExitCode
                    myProcess.Dispose()
                    If cBC_EXIT_CODE <> 0 Then
                        MSG_STR.Value = "ファイルの圧縮に失敗しました。ERR:" & ErrorMessage_Unlha32(cBC_EXIT_CODE)
                        MSG_KBN.Value = "1"
                        事業月報出力 = False
                        Exit Function
                    End If

                    IO.File.Delete(workPath & "/" & ZOutputFileName)
                End If


                cm.Log_Put(userid.Value, tukiStr, tukiStr, "都道府県計", "事業月報", "国へのデータ出力処理（正常終了）", "")

                gclass.GSK完(CInt(tc), CDate(tukiStr))

                ' Disconnects and clears the flag, so the Finally block skips a second disconnect.
                If isRecordFetched Then
                    isRecordFetched = False
                    fpd.db.Disconnect()
                End If
                DWPATH.Value = workPath
                DWNAME.Value = OutputFileName

            End If


            事業月報出力 = True
        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' A ThreadAbortException, as raised by Response.Redirect or Server.Transfer, is caught
            ' by the clause above and leaves the result False without any message. Every other
            ' exception ends up here.
            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"
            事業月報出力 = False
            Exit Function
        Finally
            ' Runs on every exit, including the early Exit Function paths, disposing the writer
            ' and disconnecting when the connection is still marked open.
            If sw IsNot Nothing Then sw.Dispose()
            If isRecordFetched Then
                fpd.db.Disconnect()
            End If
        End Try

    End Function

End Class
