' Translates numeric result codes from the Unlha32 LZH archive DLL into Japanese messages for
' display, as a shared helper on the GFDMENU1 page class. A single Select Case does the lookup.
' Codes 0 to 5 are literal values, most others are fixed offsets from the ERROR_DISK_SPACE
' constant, and anything unmatched gets a generic message. The function keeps no state, so it
' needs no call order and can run before or after any page event. Option Strict Off lets the Long
' argument be compared with ERROR_DISK_SPACE without explicit conversions.
Option Strict Off
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Being Shared, this can be called without a page instance. The result is set by assigning to
    ''' the function name rather than with Return. Every branch assigns it, Case Else included, so
    ''' the function never returns Nothing.
    ''' </summary>
    Public Shared Function ErrorMessage_Unlha32(ByVal errCode As Long) As String
        ' The Case clauses are tested top to bottom and the first match wins, so the literal codes
        ' 0 to 5 are checked before any offset case. The offset cases are computed from
        ' ERROR_DISK_SPACE, so the whole second block moves together with that constant.
        Select Case errCode
            ' Zero maps to a message saying processing completed normally, so a caller can pass
            ' every result through here, not only failures.
            Case 0
                ErrorMessage_Unlha32 = "正常に処理が終了しました。"
            ' Codes 1 to 5 do not depend on ERROR_DISK_SPACE. They cover file not found, DLL not
            ' installed, DLL busy, unsupported archive and bad command arguments.
            Case 1
                ErrorMessage_Unlha32 = "'ファイルが見つかりません"
            Case 2
                ErrorMessage_Unlha32 = "Unlha32.dllがインストールされていません"
            Case 3
                ErrorMessage_Unlha32 = "DLLが動作中"
            Case 4
                ErrorMessage_Unlha32 = "対応書庫ではありません"
            Case 5
                ErrorMessage_Unlha32 = "コマンド引数が正しくない"

            ' From here each code is ERROR_DISK_SPACE plus an offset, and the offset alone selects
            ' the condition. For example, ERROR_DISK_SPACE + 22 yields the message saying the file
            ' is not an LZH archive.
            Case ERROR_DISK_SPACE
                ErrorMessage_Unlha32 = "ディスクの空き容量が足りません。"
            Case ERROR_DISK_SPACE + 1
                ErrorMessage_Unlha32 = "読込専用の同名ファイルが存在しています。"
            Case ERROR_DISK_SPACE + 2
                ErrorMessage_Unlha32 = "ユーザによりディレクトリ作成がキャンセルされました。"
            Case ERROR_DISK_SPACE + 3
                ErrorMessage_Unlha32 = "特殊属性のファイルへ上書きできませんでした。"
            ' Offsets 4, 5 and 6 have no case, so those codes fall through to Case Else and get
            ' the generic unregistered-error text.
            Case ERROR_DISK_SPACE + 7
                ErrorMessage_Unlha32 = "ファイルのCRCが書庫の情報と異なっています。"
            Case ERROR_DISK_SPACE + 8
                ErrorMessage_Unlha32 = "ファイルの内部的なオープンエラーです。"
            Case ERROR_DISK_SPACE + 9
                ErrorMessage_Unlha32 = "展開先に同名のファイルが存在しています。"
            Case ERROR_DISK_SPACE + 10
                ErrorMessage_Unlha32 = "ファイルが展開先に存在しません｡"
            Case ERROR_DISK_SPACE + 11
                ErrorMessage_Unlha32 = "同名のファイルが展開先に既に存在しています｡"
            ' Offset 12 is not listed either and also ends in Case Else.
            Case ERROR_DISK_SPACE + 13
                ErrorMessage_Unlha32 = "ディレクトリの作成に失敗しました｡"
            Case ERROR_DISK_SPACE + 14
                ErrorMessage_Unlha32 = "ファイルの書き込みに失敗しました。"
            Case ERROR_DISK_SPACE + 15
                ErrorMessage_Unlha32 = "書庫が壊れています｡"
            ' Offset 16 is skipped as well, so it too returns the generic message.
            Case ERROR_DISK_SPACE + 17
                ErrorMessage_Unlha32 = "ヘッダのCRCが一致しません。"
            Case ERROR_DISK_SPACE + 18
                ErrorMessage_Unlha32 = "書庫のヘッダが破損しています｡"
            Case ERROR_DISK_SPACE + 19
                ErrorMessage_Unlha32 = "書庫のオープンに失敗しました。"
            Case ERROR_DISK_SPACE + 20
                ErrorMessage_Unlha32 = "書庫が指定されていません。"
            Case ERROR_DISK_SPACE + 21
                ErrorMessage_Unlha32 = "ファイルの読み込みに失敗しました。"
            Case ERROR_DISK_SPACE + 22
                ErrorMessage_Unlha32 = "このファイルはLZH書庫ではありません。"
            Case ERROR_DISK_SPACE + 23
                ErrorMessage_Unlha32 = "コマンドに誤りがあります。"
            Case ERROR_DISK_SPACE + 24
                ErrorMessage_Unlha32 = "作業メモリを確保できませんでした。"
            Case ERROR_DISK_SPACE + 25
                ErrorMessage_Unlha32 = "処理結果のバッファを確保できませんでした。"
            Case ERROR_DISK_SPACE + 26
                ErrorMessage_Unlha32 = "UNLHA32.DLL が既に動作中です。"
            Case ERROR_DISK_SPACE + 27
                ErrorMessage_Unlha32 = "ユーザにより、処理がキャンセルされました。"
            Case ERROR_DISK_SPACE + 28
                ErrorMessage_Unlha32 = "HARCハンドルが不正です。"
            Case ERROR_DISK_SPACE + 29
                ErrorMessage_Unlha32 = "書庫の検索に失敗しました。"
            Case ERROR_DISK_SPACE + 30
                ErrorMessage_Unlha32 = "サポートされていないAPIです。"
            Case ERROR_DISK_SPACE + 31
                ErrorMessage_Unlha32 = "日時指定に誤りがあります。"
            Case ERROR_DISK_SPACE + 32
                ErrorMessage_Unlha32 = "作業ファイルが開けません。"
            Case ERROR_DISK_SPACE + 33
                ErrorMessage_Unlha32 = "パス名が長すぎます。"
            Case ERROR_DISK_SPACE + 34
                ErrorMessage_Unlha32 = "読込専用の書庫です。"
            Case ERROR_DISK_SPACE + 35
                ErrorMessage_Unlha32 = "書庫に同じ名前のファイルが存在しています。"
            Case ERROR_DISK_SPACE + 36
                ErrorMessage_Unlha32 = "指定された書庫ファイルが見つかりません。"
            Case ERROR_DISK_SPACE + 37
                ErrorMessage_Unlha32 = "レスポンスファイルからの読込に失敗しました。"
            Case ERROR_DISK_SPACE + 38
                ErrorMessage_Unlha32 = "ファイルが指定されていません｡"
            Case ERROR_DISK_SPACE + 39
                ErrorMessage_Unlha32 = "作業用書庫へコピーできません。"
            Case ERROR_DISK_SPACE + 40
                ErrorMessage_Unlha32 = "予期しない箇所でファイルの終わりが検知されたました｡"
            Case ERROR_DISK_SPACE + 41
                ErrorMessage_Unlha32 = "この書庫は操作できません。"
            Case ERROR_DISK_SPACE + 42
                ErrorMessage_Unlha32 = "作業中にディスクの空き容量がなくなりました。"
            Case ERROR_DISK_SPACE + 43
                ErrorMessage_Unlha32 = "ファイルの共有エラーが発生しました。"
            Case ERROR_DISK_SPACE + 44
                ErrorMessage_Unlha32 = "ファイルが見当たりません。"
            Case ERROR_DISK_SPACE + 45
                ErrorMessage_Unlha32 = "ログファイルへの書き込みに失敗しました｡"
            Case ERROR_DISK_SPACE + 46
                ErrorMessage_Unlha32 = "デバイス(ドライブ) にアクセスできません。"
            Case ERROR_DISK_SPACE + 47
                ErrorMessage_Unlha32 = "ファイルの属性取得に失敗しました｡"
            Case ERROR_DISK_SPACE + 48
                ErrorMessage_Unlha32 = "ファイルの属性変更に失敗しました。"
            Case ERROR_DISK_SPACE + 49
                ErrorMessage_Unlha32 = "ファイルの情報取得に失敗しました。"
            ' Offsets 50 and 51 return identical text, so the message alone cannot tell those two
            ' codes apart.
            Case ERROR_DISK_SPACE + 50
                ErrorMessage_Unlha32 = "ファイル操作に失敗しました。"
            Case ERROR_DISK_SPACE + 51
                ErrorMessage_Unlha32 = "ファイル操作に失敗しました。"
            Case ERROR_DISK_SPACE + 52
                ErrorMessage_Unlha32 = "タイムスタンプの変換に失敗しました。"
            Case ERROR_DISK_SPACE + 53
                ErrorMessage_Unlha32 = "タイムスタンプの取得に失敗しました。"
            Case ERROR_DISK_SPACE + 54
                ErrorMessage_Unlha32 = "タイムスタンプの設定に失敗しました。"
            Case ERROR_DISK_SPACE + 55
                ErrorMessage_Unlha32 = "ファイルをクローズできませんでした。"
            Case ERROR_DISK_SPACE + 56
                ErrorMessage_Unlha32 = "ヒープメモリの解放に失敗しました。"
            Case ERROR_DISK_SPACE + 57
                ErrorMessage_Unlha32 = "FindClose の呼び出しに失敗しました｡"
            Case ERROR_DISK_SPACE + 58
                ErrorMessage_Unlha32 = "タイムスタンプが不正です。"
            Case ERROR_DISK_SPACE + 59
                ErrorMessage_Unlha32 = "書庫が正常に作成できませんでした。"
            Case ERROR_DISK_SPACE + 60
                ErrorMessage_Unlha32 = "パス名が正しく記録できませんでした。"
            Case ERROR_DISK_SPACE + 61
                ErrorMessage_Unlha32 = "ヘッダ読み込みに失敗しました｡"
            Case ERROR_DISK_SPACE + 62
                ErrorMessage_Unlha32 = "不正な終了情報が書庫のエンドマークとして記録されています。"
            Case ERROR_DISK_SPACE + 63
                ErrorMessage_Unlha32 = "他の書庫に格納されている LZH書庫です。"
            Case ERROR_DISK_SPACE + 64
                ErrorMessage_Unlha32 = "必要な終了情報が書庫のエンドマークとして記録されていません。"
            Case ERROR_DISK_SPACE + 65
                ErrorMessage_Unlha32 = "不正なヘッダサイズです。"
            Case ERROR_DISK_SPACE + 66
                ErrorMessage_Unlha32 = "unlha32.DLL で扱えないヘッダ形式です。"
            Case ERROR_DISK_SPACE + 67
                ErrorMessage_Unlha32 = " 格納ファイルが壊れています。"
            Case ERROR_DISK_SPACE + 68
                ErrorMessage_Unlha32 = "パスが基準ディレクトリやルートディレクトリを越えています。"
            Case ERROR_DISK_SPACE + 69
                ErrorMessage_Unlha32 = "ファイルサイズが大きすぎます。"
            Case ERROR_DISK_SPACE + 70
                ErrorMessage_Unlha32 = "この拡張子は抑止されています。"
            Case ERROR_DISK_SPACE + 71
                ErrorMessage_Unlha32 = "パラメータの整合性がとれません。"
            ' Offset 72 is the highest one handled. For any value above ERROR_DISK_SPACE + 72, or
            ' any negative value, Case Else applies.
            Case ERROR_DISK_SPACE + 72
                ErrorMessage_Unlha32 = "不正なヘッダが見つかりました。"
            ' Catch-all for every code not matched above, including the gaps in the offset
            ' sequence, so any input yields a message rather than an empty result.
            Case Else
                ErrorMessage_Unlha32 = "登録されていないエラーが発生しました。"
        End Select
    End Function
End Class
