' Fills the shared FDWFLD layout table, one row per work table, with comma-separated column names,
' types, bundle counts and widths. It then loads the FILENAME table into the FILENAME array. Rows
' 0 and 1 are written field by field. Rows 2 to 4 go through ワークレイアウト設定, and row 4's names are
' then edited in place. When FLG is "0", 保険者マスタ_READ runs before FILENAME is queried.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '**************************************************
    '処理名：ワークレイアウト設定
    '関数名：WORK_SET
    '処理説明：ワーク有・ワーク参照1/2・SORT_TBL が引く FDWFLD のレイアウトを設定し、
    '          保険者マスタ（FLG="0" のとき）と FILENAME 表をワークへ読み込む
    '          FDWFLD(行,0)=ﾃｰﾌﾞﾙ, (行,1)=ﾌｨｰﾙﾄﾞ項目, (行,2)=型, (行,3)=束の時フィールド数, (行,4)=桁
    '引数　：FLG　"0"=保険者マスタも読み込む
    '復帰値：True
    '**************************************************
    Public Function WORK_SET(Optional ByVal FLG As String = "0") As Boolean
        ' No path sets the result to False; a failing FILENAME query raises an exception instead.
        WORK_SET = True

        '読込ファイル
        FDWFLD(0, 0) = "FILENAME"
        FDWFLD(0, 1) = "ファイル名,NENDO,TCD,HCD,読込F,SEQ"
        FDWFLD(0, 2) = "X,D,N,N,N,N"
        FDWFLD(0, 3) = "1,1,1,1,1,1"
        FDWFLD(0, 4) = "30,8,3,4,2,4"
        '保険者マスタ（保険者マスタ_READ の列の並び）
        FDWFLD(1, 0) = "保険者マスタ"
        FDWFLD(1, 1) = "TCD,HCD,HCD8,PARENTCD,DIV,DIVX,TNM,HNM,ZIP,ADD1,ADD2,SEL," &
                        "SEL2,ZKM,OLDKBN,OLDHCD,NEWHCD,KOUKBN"
        FDWFLD(1, 2) = "N,N,N,N,N,N,X,X,X,X,X,N,N,N,N,N,N,N"
        FDWFLD(1, 3) = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
        FDWFLD(1, 4) = "3,4,9,4,2,2,8,20,8,30,30,2,2,2,2,4,4,2"
        '報告データ（DJIALL13 ほかの読込：年度,都道府県,保険者,識別,作成日,種別,予備,様式,DATA01～）
        ワークレイアウト設定(2, "JISYFDW2", "NENDO,TCD,HCD,REC,作成日,種別,予備,様式")
        '保険者別データ（DJIY01 の読込：年度,都道府県,保険者,…）
        ワークレイアウト設定(3, "JISY01W1", "NENDO,TCD,HCD,REC,作成日,種別,予備")
        '交付要綱４-５（DJIK040511/12 の読込。DJIK04052 がワーク参照2 で REC 02 の 71～78 列を引く：JISK042 の J0002～J0004, J0151～J0154）
        ワークレイアウト設定(4, "JISK042W1", "NENDO,TCD,HCD,REC,作成日,DIV,予備")
        ' Row 4 has seven headings, so index i holds DATA(i-6). Indexes 71–73 and 75–78
        ' (DATA65–67, DATA69–72) are renamed, index 74 keeps DATA68, and row 4's bundle counts are
        ' left as they were.
        Dim 交付() As String = CStr(FDWFLD(4, 1)).Split(","c)
        交付(71) = "J0002" : 交付(72) = "J0003" : 交付(73) = "J0004"
        交付(75) = "J0151" : 交付(76) = "J0152" : 交付(77) = "J0153" : 交付(78) = "J0154"
        FDWFLD(4, 1) = String.Join(",", 交付)

        If FLG = "0" Then
            保険者マスタ_READ()
        End If

        '読込ファイル一覧をワークへ
        Dim dt As DataTable
        Try
            dt = CType(dbj, OdbcDbIf2).ExecuteParam("SELECT ファイル名, NENDO, TCD, HCD, 読込F, SEQ FROM FILENAME")
        Catch ex As Exception
            Throw New Exception("FILENAME " & ex.Message, ex)
        End Try
        ' The array is indexed column first, row second; Math.Max keeps one empty row slot when
        ' FILENAME returns no rows.
        ReDim FILENAME(6, Math.Max(dt.Rows.Count - 1, 0))
        For KEY As Integer = 0 To dt.Rows.Count - 1
            For COL As Integer = 0 To 5
                If Not IsDBNull(dt.Rows(KEY)(COL)) Then
                    ' Column 1 (NENDO) is stored as a yyyy/MM/dd string; NULL cells stay unset.
                    FILENAME(COL, KEY) = If(COL = 1, CDate(dt.Rows(KEY)(COL)).ToString("yyyy/MM/dd"), CStr(dt.Rows(KEY)(COL)))
                End If
            Next
        Next

    End Function

    '見出しの項目に DATA01～ を続けて 201 列（ワーク配列の第１次元 0～200）の名前にする（SORT_TBL は名前のある列だけ並べ替える）
    'DATA01 は束（ワーク参照1 の "DATA[]"）として残りの列すべてを返す。型・桁（2,4）は読まれないので設定しない
    Private Sub ワークレイアウト設定(ByVal 行 As Integer, ByVal テーブル As String, ByVal 見出し As String)
        Dim 項目 As New List(Of String)(見出し.Split(","c))
        Dim 見出し数 As Integer = 項目.Count
        ' With eight headings (row 2) this adds DATA01 to DATA193, giving 201 names; with seven
        ' (rows 3 and 4) it adds DATA01 to DATA194.
        For i As Integer = 1 To 201 - 見出し数
            項目.Add("DATA" & i.ToString("00"))
        Next
        ' Only the first DATA position carries the remaining count, e.g. "193" at index 8 for row
        ' 2; every other entry is "1".
        Dim 束 As New List(Of String)
        For i As Integer = 0 To 項目.Count - 1
            束.Add(If(i = 見出し数, (201 - 見出し数).ToString, "1"))
        Next
        FDWFLD(行, 0) = テーブル
        FDWFLD(行, 1) = String.Join(",", 項目)
        FDWFLD(行, 3) = String.Join(",", 束)
    End Sub

End Class
