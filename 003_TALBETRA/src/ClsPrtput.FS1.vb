' Fills print work table JISYFINP1 to JISYFINP4 with the target insurers of one appendix. FINP作成
' empties the chosen work table, then selects the insurers from a source table and inserts one row
' for each source row: its NENDO, TCD and HCD, with every other item set to null or 0. The public
' wrappers here fill table 1 with fixed source tables and insurer ranges. Year, prefecture and
' insurer come from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set
' before any wrapper is called.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    '****************************************************************
    '   印刷ワーク（JISYFINP1～4）の対象保険者レコード作成
    '   （各様式の FS1～FS4 と同じ処理：ワークを全件削除し、附表の元テーブルの
    '     対象保険者ごとに NENDO・TCD・HCD と初期値（事業名 null、金額 0）の行を追加する）
    '   pNo       : 1～4（JISYFINP1～4、項目は J1…～J4…）
    '   pTable    : 附表の元テーブル
    '   g選択     : 0 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ の保険者、1 = 保険者マスタ.SEL = 1 の保険者
    '   pHcdFrom, pHcdTo : 対象とする保険者番号の範囲
    '   g区分     : KBN（狭間の附表のみ。Nothing のときは条件にしない）
    '   【戻値】True:終了
    '****************************************************************
    Private Function FINP作成(ByVal pName As String, ByVal pNo As Integer, ByVal pTable As String, ByVal g選択 As Integer,
                              ByVal pHcdFrom As Integer, ByVal pHcdTo As Integer, Optional ByVal g区分 As String = Nothing) As Boolean

        Dim rtn As Boolean = False

        '項目：Jn010xx（事業名）は null、Jn011xx～Jn019xx（FS1・FS2 は Jn161xx も）は 0
        '（FS3・FS4 のワークには Jn016xx がない）
        Dim blocks As New List(Of String) From {"010", "011", "012", "013", "014", "015"}
        ' For pNo 1 or 2 there are 11 blocks × 15 = 165 item columns; for 3 or 4 there are 9 × 15
        ' = 135.
        If pNo <= 2 Then
            blocks.AddRange({"016", "017", "018", "019", "161"})
        Else
            blocks.AddRange({"017", "018", "019"})
        End If
        Dim cols As New StringBuilder
        Dim vals As New StringBuilder
        For Each b As String In blocks
            For j As Integer = 1 To 15
                ' cols and vals grow in the same loop, so they always hold the same count. For
                ' example, pNo 1, block 011 and j 3 give column J101103 with value 0.
                cols.Append(",J" & pNo.ToString & b & j.ToString("00"))
                vals.Append(If(b = "010", ",null", ",0"))
            Next
        Next

        '対象保険者の抽出
        Dim sql As String = "select tb1.NENDO, tb1.TCD, tb1.HCD from " & pTable & " as tb1" &
                            " where tb1.NENDO = ? and tb1.TCD = ?" &
                            " and ((tb1.HCD = ? and ? = 0)" &
                            " or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and ? = 1))" &
                            " and tb1.HCD between ? and ? and tb1.DIV = 1"
        ' ODBC binds by position, so this order must match the ? marks: year, prefecture, insurer,
        ' g選択 twice (once for each OR branch), then the inclusive HCD range.
        Dim prm As New List(Of Object) From {gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択, g選択, pHcdFrom, pHcdTo}
        ' KBN is appended last so that its value lines up with the last ? added to the query.
        If g区分 IsNot Nothing Then
            sql &= " and tb1.KBN = ?"
            prm.Add(g区分)
        End If

        Dim ins As String = "insert into JISYFINP" & pNo.ToString & "(NENDO, TCD, HCD" & cols.ToString & ")" &
                            " values(?, ?, ?" & vals.ToString & ")"

        Try
            'ワークの削除
            db.ExecuteSql("delete from JISYFINP" & pNo.ToString & ";", -1)

            '抽出したデータをJISYFINPに追加していく
            For Each dr As DataRow In db.ExecuteParam(sql, prm.ToArray).Rows
                ' Only the three key values come from the source row; every other column takes the
                ' literal null or 0 built into vals.
                db.ExecuteParam(ins, dr("NENDO"), dr("TCD"), dr("HCD"))
            Next

            rtn = True

        Catch ex As Exception
            ' The inner message is prefixed with pName, for example "J07013FS1 …", and the
            ' original exception is kept as the inner exception.
            Throw New Exception(pName & " " & ex.Message, ex)
        End Try

        Return rtn

    End Function

    '様式7-1(3)附表
    Public Function J07013FS1(ByVal g選択 As Integer) As Boolean
        ' The same name, table number and source table are passed again in the FS2 wrapper of this
        ' form; only pNo differs.
        Return FINP作成("J07013FS1", 1, "JISY08F11C", g選択, 1, 299)
    End Function

    '様式7-2(1-1)附表（狭間）
    Public Function J070211FS1(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        ' This is the only FS1 wrapper that filters on KBN; passing Nothing for g区分 would drop the
        ' KBN condition.
        Return FINP作成("J070211FS1", 1, "JISY08KF721", g選択, 300, 887, g区分)
    End Function

    '様式7-3(5)附表
    Public Function J07035FS1(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J07035FS1", 1, "JISY08F31A", g選択, 1, 299)
    End Function

    '様式7-4(1)附表
    Public Function J07041FS1(ByVal g選択 As Integer) As Boolean
        Return FINP作成("J07041FS1", 1, "JISY08F41", g選択, 1, 887)
    End Function

End Class
