Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：附表データ読込（識別 07、DIV 31～45）
    '関数名：DJIY070112F13
    '処理説明：Y070112F～Y07011AF の組が使う F13。F11・F12・F14・F15 と同じく Y070111F の組と
    '          同じ並び・同じ表（JISY08KF711）なので、DJIY070111F13 で読み込む
    '引数　：g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, g様式（例 "Y070113F"）, g区分（例 "7113"）
    '復帰値：True（ワークが無いとき False）
    '**************************************************
    Public Function DJIY070112F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        Return DJIY070111F13(g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, g様式, g区分)
    End Function

End Class
