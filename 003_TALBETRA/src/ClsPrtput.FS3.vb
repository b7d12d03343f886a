' Three wrappers refill work table JISYFINP3 through FINP作成 with their own name, source table and
' insurer range. Because pNo is 3, the zero-filled item blocks leave out 016 and 161.
Partial Public Class ClsPrtput

    '****************************************************************
    '   印刷ワーク JISYFINP3 の対象保険者レコード作成（FINP作成：ClsPrtput.FS1.vb）
    '   【戻値】True:終了
    '****************************************************************

    '様式7-4(6)附表
    Public Function J07046FS3(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J07046FS3", 3, "JISY08F41B", g選択, 1, 299)
    End Function

    '様式8-1附表
    Public Function J0801FS3(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J0801FS3", 3, "JISY09F11", g選択, 300, 887)
    End Function

    '様式8-2(2)附表
    Public Function J08022FS3(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J08022FS3", 3, "JISY09F21A", g選択, 300, 887)
    End Function

End Class
