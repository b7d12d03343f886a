Option Strict Off

Imports ZALVANEX.ClsCommon
Imports ZALVANEX.ClsCommon.Param_Struct  'ImportsとNamespaceの変更を忘れずに

Partial Public Class GB0画81
    Inherits System.Web.UI.Page
    '重要*****************
    'プログラム流用時　console.writeline以外に関数内に下記行があるので変更する
    '20～25行あたり

    '****************************************************
    '     GB0画面81  ZALVANEX_ID160  R4年度 (在宅)短期入所生活介護・短期入所療養介護の状況（老健）
    '****************************************************
    '***********************************************************************************
    '共通定数
    '***********************************************************************************
    Dim guserid As String                 'ユーザー名
    '２画面間共通変数
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer           '都道府県番号
    ''' <summary>
    ''' ASP.NET builds a new page instance for every request, so these fields lose their values on
    ''' postback unless they are restored each time.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer              '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                    '年月
    Dim gﾈﾝﾄﾞ As Date                    '年度
    Dim gdiv As Integer                    '0:集計 1:入力 2:表示 
    Dim gmenu As String                  '状態
    Dim gikbn1 As Integer                 '遷移区分 1:基本情報 2:利用者状況 3:訪問調査 4:計画
    Dim gikbn2 As Integer                 '悪化、改善
    Dim gikbn3 As Integer                 'サービス利用票時 1;生活 2:外泊
    Dim gskbn1 As String                 '事務所
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String                 '画面遷移時のﾊﾟﾗﾒｰﾀｰ用
    Dim pm As ClsCommon.Param_Struct  '応答業務時に使用

End Class
