Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：附表データ読込（様式 Y08021F、識別 03）
    '関数名：DJIY08021F12
    '処理説明：DJIY08021FZ12（Y08021FZ → JISY09F21B）と同じ並びで JISY09F21 に登録する（DIVY7 は JISY09F21B のみ）
    '          DIV 16～22 は識別 03 の行、23～24 は REC 04 から（各 10 項目）
    '引数　：g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '復帰値：True（ワークが無いとき False）
    '**************************************************
    Public Function DJIY08021F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 附表明細読込("DJIY08021F12", g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "Y08021F", "03", "JISY09F21",
                          24, 10, New Integer() {16, 23}, New String() {"", "04"})
    End Function

End Class
