Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：附表データ読込（様式 Y07035F、識別 05）
    '関数名：DJIY07035F12
    '処理説明：DJIY07034F12（JISY08F31D）・DJIY07036F12（JISY08F31B）と同じ並びで JISY08F31A に登録する
    '          DIV 19～25 は識別 05 の行、26～27 は REC 06、28～34 は REC 07、35～36 は REC 08 から（各 9 項目）
    '引数　：g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '復帰値：True（ワークが無いとき False）
    '**************************************************
    Public Function DJIY07035F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 附表明細読込("DJIY07035F12", g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "Y07035F", "05", "JISY08F31A",
                          36, 9, New Integer() {19, 26, 28, 35}, New String() {"", "06", "07", "08"})
    End Function

End Class
