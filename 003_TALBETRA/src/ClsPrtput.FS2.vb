' Four wrappers refill work table JISYFINP2 through FINP作成. Each passes its own name for error
' messages, a source appendix table and an inclusive insurer range, so every call first deletes
' all rows of JISYFINP2. Only J070211FS2 also filters on KBN.
Partial Public Class ClsPrtput

    '****************************************************************
    '   印刷ワーク JISYFINP2 の対象保険者レコード作成（FINP作成：ClsPrtput.FS1.vb）
    '   【戻値】True:終了
    '****************************************************************

    '様式7-1(3)附表
    Public Function J07013FS2(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J07013FS2", 2, "JISY08F11C", g選択, 1, 299)
    End Function

    '様式7-2(1-1)附表（狭間）
    Public Function J070211FS2(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        Return FINP作成("J070211FS2", 2, "JISY08KF721", g選択, 300, 887, g区分)
    End Function

    '様式7-3(5)附表
    Public Function J07035FS2(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J07035FS2", 2, "JISY08F31A", g選択, 1, 299)
    End Function

    '様式7-4(1)附表
    Public Function J07041FS2(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J07041FS2", 2, "JISY08F41", g選択, 1, 887)
    End Function

End Class
