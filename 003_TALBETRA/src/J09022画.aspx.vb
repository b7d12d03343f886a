''' <summary>
''' 様式第９－２（その２）の入力画面（JISY102 の DIV 1、組合 HCD 300～887）。J09012画 にならい、J09021画 の項目から
''' 第１・第４の段を除いたもの。
''' </summary>
Public Class J09022画
    Inherits J09021画

    ''' <summary>
    ''' J09021画's constructor runs first, so 項目 already holds the appended J06 fields, and the
    ''' filter keeps them while dropping every name that starts with J01 or J04. ﾁｪｯｸ項目 and ｴﾗｰｺｰﾄﾞ
    ''' each list ten entries, which matches ﾁｪｯｸ件数.
    ''' </summary>
    Public Sub New()
        区分 = 1
        様式 = "様式９－２（２）"
        帳票名 = "様式第９－２（その２）"
        PDF = "J090202"
        FLG = "FLG84"
        項目 = 項目.Where(Function(f) Not f.StartsWith("J01") And Not f.StartsWith("J04")).ToArray
        ﾁｪｯｸ項目 = {"J0311", "J0321", "J0332", "J0333", "J0511", "J0521", "J0211", "J0221", "J0232", "J0233"}
        ｴﾗｰｺｰﾄﾞ = {"EJ92211", "EJ92212", "EJ92213", "EJ92214", "EJ92219", "EJ92220", "EJ92201", "EJ92202", "EJ92203", "EJ92204"}
        ﾁｪｯｸ件数 = 10
    End Sub

    Protected Overrides Sub チェック(ByVal ck As ClsCheck)
        ck.J09022CHK(0)
    End Sub

    Protected Overrides Sub 更新(ByVal ku As ClsKousin)
        ku.J09022更(0)
    End Sub

End Class
