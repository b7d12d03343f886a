' Checks one record of the page's data and builds the query that reads that record. Data_Check
' drives a ClsCheck instance in a fixed order: Open, copy the key values, GERRW削, GB0CHK92(0),
' GNERR作(0), and finally Close. After those calls it asks cm.Exist about twenty error codes, and
' each code found becomes ERR markers, coloured boxes and one added error. The total is shown on
' the page, pm is saved to the session and GPRINT.aspx opens with P=ERR1. Sql_Select_Set joins
' GETUB0 and GETUB02 on four key columns and filters by the same shared values that Data_Check
' hands to the checker: gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    '*******************************************************************************
    '　機能：データチェック
    '　引数：なし
    '　戻値：なし
    '*******************************************************************************
    Private Function Data_Check() As Boolean

        ' 項目背景色の初期化
        BkColorReset()

        ' The result stays False unless every step inside the Try finishes. An exception goes to
        ' the Catch, which never changes it, so a failed run always returns False.
        Data_Check = False

        ' チェッククラスの設定
        Dim cCHK As New ClsCheck
        ' Open runs before the Try. If it throws, the exception leaves this function without
        ' reaching JMsgBox, and the Close in the Finally is never reached.
        cCHK.Open()
        ' The checker receives the page's current key values so that its checks and the error rows
        ' it writes refer to the record the page holds. These assignments must come before
        ' GB0CHK92 runs.
        cCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCHK.gdiv = gdiv

        ' objPos keeps the first box flagged in the order the codes are tested below, not in
        ' screen order. For example, if both EGBC201 and EGBC210 are found, it ends as B220,
        ' because EGBC210 is tested first.
        Dim objPos As TextBox = Nothing
        ' iCHK counts error codes found, not boxes marked, so it ranges from 0 to 20. Two codes
        ' that share a marker, such as EGBC205 and EGBC209 on B179MK, still add 2 between them.
        Dim iCHK As Integer = 0

        Try
            iCHK = 0

            ' All 33 markers are cleared before the checks so that none from an earlier run
            ' remain. The blocks below only ever set markers to ERR and never clear them, so this
            ' is the only place they are emptied.
            Me.B72MK.Text = ""
            Me.B73MK.Text = ""
            Me.B75MK.Text = ""
            Me.B123MK.Text = ""
            Me.B133MK.Text = ""
            Me.B140MK.Text = ""
            Me.B152MK.Text = ""
            Me.B175MK.Text = ""
            Me.B179MK.Text = ""
            Me.B181MK.Text = ""
            Me.B186MK.Text = ""
            Me.B200MK.Text = ""
            Me.B220MK.Text = ""
            Me.B231MK.Text = ""
            Me.B248MK.Text = ""
            Me.B249MK.Text = ""
            Me.B250MK.Text = ""
            Me.B253MK.Text = ""
            Me.B258MK.Text = ""
            Me.B284MK.Text = ""
            Me.B287MK.Text = ""
            Me.B333MK.Text = ""
            Me.B334MK.Text = ""
            Me.B108MK.Text = ""
            Me.B109MK.Text = ""
            Me.B111MK.Text = ""
            Me.B112MK.Text = ""
            Me.B479MK.Text = ""
            Me.B480MK.Text = ""
            Me.B501MK.Text = ""
            Me.B502MK.Text = ""
            Me.B506MK.Text = ""
            Me.B507MK.Text = ""

            ' The three checker calls that follow run in a fixed order: the error work is removed,
            ' GB0CHK92(0) runs, then GNERR作(0). All three finish before any cm.Exist test below,
            ' each of which names GNERR.
            objPos = Nothing

            ' GERR作成(エラーワークを削除)
            cCHK.GERRW削()

            ' GB0チェック処理
            cCHK.GB0CHK92(0)

            'GNERR作成
            cCHK.GNERR作(0)

            '-------------------------------------------------------------------------------------------------------
            If (cm.Exist(1, "EGBC210", "GNERR", "ERRCD", "正誤 = '×'")) Then
                ' Every block has the same shape. When cm.Exist, given an error code, GNERR, ERRCD
                ' and the condition 正誤 = '×', returns True, the block sets its markers to ERR,
                ' adds one to iCHK, sets objPos if it is still empty and colours its boxes.
                Me.B220MK.Text = "ERR"
                Me.B231MK.Text = "ERR"
                iCHK = iCHK + 1
                ' The Nothing test keeps the first hit only. Every later block leaves objPos
                ' unchanged once it is set.
                If objPos Is Nothing Then
                    objPos = Me.B220
                End If
                ' Every flagged box gets the same colour string. BkColorReset is called at the
                ' start of each run, before any colour is applied.
                Me.B220.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B231.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGBC200 through EGBC204 each mark one marker and colour one box. Their test order
            ' differs from their code order, which affects only which box objPos receives.
            If (cm.Exist(1, "EGBC200", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B72MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B72
                End If
                Me.B72.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC201", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B73MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B73
                End If
                Me.B73.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC202", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B75MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B75
                End If
                Me.B75.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC203", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B152MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B152
                End If
                Me.B152.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGBC217 and EGBC213 both mark B250MK and colour B250. If both codes are found, the
            ' count still rises by two, and objPos takes B284 from EGBC217 because it is tested
            ' first.
            If (cm.Exist(1, "EGBC217", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B250MK.Text = "ERR"
                Me.B284MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B284
                End If
                Me.B250.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B284.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC213", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B250MK.Text = "ERR"
                Me.B258MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B258
                End If
                Me.B258.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B250.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGBC205 and EGBC209 share B179. Either code sets objPos to B179 if no earlier block
            ' has set it, and each adds its own second box, B181 or B200.
            If (cm.Exist(1, "EGBC205", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B179MK.Text = "ERR"
                Me.B181MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B179
                End If
                Me.B179.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B181.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC209", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B179MK.Text = "ERR"
                Me.B200MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B179
                End If
                Me.B179.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B200.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC204", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B140MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B140
                End If
                Me.B140.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' Both B253MK and B287MK show ERR here, but only B287 receives the colour, and only
            ' B287 can become objPos.
            If (cm.Exist(1, "EGBC218", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B253MK.Text = "ERR"
                Me.B287MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B287
                End If
                Me.B287.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGBC208 marks and colours B175 and B186, with B175 as its objPos candidate.
            If (cm.Exist(1, "EGBC208", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B175MK.Text = "ERR"
                Me.B186MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B175
                End If
                Me.B175.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B186.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGBC211 and EGBC212 work in pairs: B248 goes with B333, and B249 goes with B334.
            ' Each code marks and colours both boxes of its own pair and nothing else.
            If (cm.Exist(1, "EGBC211", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B248MK.Text = "ERR"
                Me.B333MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B248
                End If
                Me.B248.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B333.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC212", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B249MK.Text = "ERR"
                Me.B334MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B249
                End If
                Me.B249.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B334.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC215", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B123MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B123
                End If
                Me.B123.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC216", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B133MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B133
                End If
                Me.B133.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' This code sets the four markers and colours their boxes, and adds one to the count.
            If (cm.Exist(1, "EGBC214", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B108MK.Text = "ERR"
                Me.B109MK.Text = "ERR"
                Me.B111MK.Text = "ERR"
                Me.B112MK.Text = "ERR"
                ' Although this block marks four boxes, only B108 is its objPos candidate.
                If objPos Is Nothing Then objPos = Me.B108
                Me.B108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                Me.B109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                Me.B111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                Me.B112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                iCHK = iCHK + 1
            End If
            ' EGBC220 marks and colours B479 and B480, with B479 as its objPos candidate.
            If (cm.Exist(1, "EGBC220", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B479MK.Text = "ERR"
                Me.B480MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B479
                End If
                Me.B479.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B480.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            ' EGBC222 and EGBC223 each pair two boxes: B501 goes with B506, and B502 goes with
            ' B507. The first box of each pair is the objPos candidate.
            If (cm.Exist(1, "EGBC222", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B501MK.Text = "ERR"
                Me.B506MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B501
                End If
                Me.B501.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B506.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            If (cm.Exist(1, "EGBC223", "GNERR", "ERRCD", "正誤 = '×'")) Then
                Me.B502MK.Text = "ERR"
                Me.B507MK.Text = "ERR"
                iCHK = iCHK + 1
                If objPos Is Nothing Then
                    objPos = Me.B502
                End If
                Me.B502.BackColor = ColorTranslator.FromHtml("0xFF0000")
                Me.B507.BackColor = ColorTranslator.FromHtml("0xFF0000")
            End If
            '----------------------------------------------------------------------------------------------------------------------
            エラー表示.Visible = True
            エラー数.Text = CStr(iCHK)


            ' ＧＰＲＩＮＴ起動処理(エラー一覧)
            pm.gikbn1 = 1
            ' gikbn1 is set to 1 just above, and pm is then stored under Session("Param") before
            ' Window_Open is called. The session therefore already holds the updated object when
            ' the window is opened.
            Session("Param") = pm  'プロパティ情報退避
            ' GPRINT.aspx is opened with P=ERR1 on every run that reaches this point, including a
            ' run where iCHK is 0.
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            ' エラーメッセージの設定
            Me.エラー表示.Text = "エラー　" + iCHK.ToString("#0") + " 件"
            ' True here means the check ran to its end, not that no errors were found. The count
            ' shown in エラー数 and エラー表示 carries that information.
            Data_Check = True

        Catch ex As Exception
            ' JMsgBox reports the exception message under the name Data_Check, and BkColorReset is
            ' called again after the failure. Any ERR markers already set by the blocks above stay
            ' as they are.
            JMsgBox("Data_Check", ex.Message)
            BkColorReset()
        Finally
            ' Close runs on both the normal and the exception path once the Try is entered,
            ' pairing with the Open made before it.
            cCHK.Close()
        End Try

    End Function

    '*******************************************************************************
    '　機能：選択処理用SQL文の作成
    '　引数:なし
    '　戻値：文字列
    '*******************************************************************************
    Private Function Sql_Select_Set() As String

        ' The command is built as one string in four parts: the select list, then the join, then
        ' the key filter, and finally a closing semicolon.
        Dim sSQLcmd As String = ""

        ' SELECT部の生成
        sSQLcmd = "select "

        ' Every column carries an alias with its table prefix, tb1_ or tb2_, so names stay
        ' distinct when both tables feed one result row. The four key columns are read only from
        ' tb1, because the join requires them to equal their tb2 counterparts.
        sSQLcmd += " tb1.TUKI as tb1_TUKI"
        sSQLcmd += ",tb1.NENDO as tb1_NENDO"
        sSQLcmd += ",tb1.TCD as tb1_TCD"
        sSQLcmd += ",tb1.HCD as tb1_HCD"
        sSQLcmd += ",tb1.G0B023 as tb1_G0B023"
        sSQLcmd += ",tb1.G0B024 as tb1_G0B024"
        sSQLcmd += ",tb1.G0B025 as tb1_G0B025"
        sSQLcmd += ",tb1.G0B028 as tb1_G0B028"
        sSQLcmd += ",tb1.G0B030 as tb1_G0B030"
        sSQLcmd += ",tb1.G0B036 as tb1_G0B036"
        sSQLcmd += ",tb1.G0B037 as tb1_G0B037"
        sSQLcmd += ",tb1.G0B038 as tb1_G0B038"
        sSQLcmd += ",tb1.G0B039 as tb1_G0B039"
        sSQLcmd += ",tb1.G0B040 as tb1_G0B040"
        sSQLcmd += ",tb1.G0B041 as tb1_G0B041"
        sSQLcmd += ",tb1.G0B042 as tb1_G0B042"
        sSQLcmd += ",tb1.G0B043 as tb1_G0B043"
        sSQLcmd += ",tb1.G0B044 as tb1_G0B044"
        sSQLcmd += ",tb1.G0B071 as tb1_G0B071"
        sSQLcmd += ",tb1.G0B072 as tb1_G0B072"
        sSQLcmd += ",tb1.G0B073 as tb1_G0B073"
        sSQLcmd += ",tb1.G0B074 as tb1_G0B074"
        sSQLcmd += ",tb1.G0B075 as tb1_G0B075"
        sSQLcmd += ",tb1.G0B077 as tb1_G0B077"
        sSQLcmd += ",tb1.G0B078 as tb1_G0B078"
        sSQLcmd += ",tb1.G0B079 as tb1_G0B079"
        sSQLcmd += ",tb1.G0B080 as tb1_G0B080"
        sSQLcmd += ",tb1.G0B084 as tb1_G0B084"
        sSQLcmd += ",tb1.G0B085 as tb1_G0B085"
        sSQLcmd += ",tb1.G0B090 as tb1_G0B090"
        sSQLcmd += ",tb1.G0B091 as tb1_G0B091"
        sSQLcmd += ",tb1.G0B092 as tb1_G0B092"
        sSQLcmd += ",tb1.G0B093 as tb1_G0B093"
        sSQLcmd += ",tb1.G0B094 as tb1_G0B094"
        sSQLcmd += ",tb1.G0B095 as tb1_G0B095"
        sSQLcmd += ",tb1.G0B096 as tb1_G0B096"
        sSQLcmd += ",tb1.G0B097 as tb1_G0B097"
        sSQLcmd += ",tb1.G0B098 as tb1_G0B098"
        sSQLcmd += ",tb1.G0B099 as tb1_G0B099"
        sSQLcmd += ",tb1.G0B100 as tb1_G0B100"
        sSQLcmd += ",tb1.G0B101 as tb1_G0B101"
        sSQLcmd += ",tb1.G0B102 as tb1_G0B102"
        sSQLcmd += ",tb1.G0B103 as tb1_G0B103"
        sSQLcmd += ",tb1.G0B104 as tb1_G0B104"
        sSQLcmd += ",tb1.G0B105 as tb1_G0B105"
        sSQLcmd += ",tb1.G0B106 as tb1_G0B106"
        sSQLcmd += ",tb1.G0B107 as tb1_G0B107"
        sSQLcmd += ",tb1.G0B108 as tb1_G0B108"
        sSQLcmd += ",tb1.G0B109 as tb1_G0B109"
        sSQLcmd += ",tb1.G0B110 as tb1_G0B110"
        sSQLcmd += ",tb1.G0B111 as tb1_G0B111"
        sSQLcmd += ",tb1.G0B112 as tb1_G0B112"
        sSQLcmd += ",tb1.G0B113 as tb1_G0B113"
        sSQLcmd += ",tb1.G0B114 as tb1_G0B114"
        sSQLcmd += ",tb1.G0B115 as tb1_G0B115"
        sSQLcmd += ",tb1.G0B116 as tb1_G0B116"
        sSQLcmd += ",tb1.G0B117 as tb1_G0B117"
        sSQLcmd += ",tb1.G0B118 as tb1_G0B118"
        sSQLcmd += ",tb1.G0B119 as tb1_G0B119"
        sSQLcmd += ",tb1.G0B120 as tb1_G0B120"
        sSQLcmd += ",tb1.G0B121 as tb1_G0B121"
        sSQLcmd += ",tb1.G0B122 as tb1_G0B122"
        sSQLcmd += ",tb1.G0B123 as tb1_G0B123"
        sSQLcmd += ",tb1.G0B124 as tb1_G0B124"
        sSQLcmd += ",tb1.G0B125 as tb1_G0B125"
        sSQLcmd += ",tb1.G0B126 as tb1_G0B126"
        sSQLcmd += ",tb1.G0B127 as tb1_G0B127"
        sSQLcmd += ",tb1.G0B128 as tb1_G0B128"
        sSQLcmd += ",tb1.G0B129 as tb1_G0B129"
        sSQLcmd += ",tb1.G0B130 as tb1_G0B130"
        sSQLcmd += ",tb1.G0B131 as tb1_G0B131"
        sSQLcmd += ",tb1.G0B132 as tb1_G0B132"
        sSQLcmd += ",tb1.G0B133 as tb1_G0B133"
        sSQLcmd += ",tb1.G0B134 as tb1_G0B134"
        sSQLcmd += ",tb1.G0B135 as tb1_G0B135"
        sSQLcmd += ",tb1.G0B136 as tb1_G0B136"
        sSQLcmd += ",tb1.G0B137 as tb1_G0B137"
        sSQLcmd += ",tb1.G0B138 as tb1_G0B138"
        sSQLcmd += ",tb1.G0B139 as tb1_G0B139"
        sSQLcmd += ",tb1.G0B140 as tb1_G0B140"
        sSQLcmd += ",tb1.G0B141 as tb1_G0B141"
        sSQLcmd += ",tb1.G0B142 as tb1_G0B142"
        sSQLcmd += ",tb1.G0B143 as tb1_G0B143"
        sSQLcmd += ",tb1.G0B152 as tb1_G0B152"
        sSQLcmd += ",tb1.G0B154 as tb1_G0B154"
        sSQLcmd += ",tb1.G0B159 as tb1_G0B159"
        sSQLcmd += ",tb1.G0B160 as tb1_G0B160"
        sSQLcmd += ",tb1.G0B161 as tb1_G0B161"
        sSQLcmd += ",tb1.G0B162 as tb1_G0B162"
        sSQLcmd += ",tb1.G0B163 as tb1_G0B163"
        sSQLcmd += ",tb1.G0B174 as tb1_G0B174"
        sSQLcmd += ",tb1.G0B175 as tb1_G0B175"
        sSQLcmd += ",tb1.G0B179 as tb1_G0B179"
        sSQLcmd += ",tb1.G0B180 as tb1_G0B180"
        sSQLcmd += ",tb1.G0B181 as tb1_G0B181"
        sSQLcmd += ",tb1.G0B182 as tb1_G0B182"
        sSQLcmd += ",tb1.G0B185 as tb1_G0B185"
        sSQLcmd += ",tb1.G0B186 as tb1_G0B186"
        sSQLcmd += ",tb1.G0B190 as tb1_G0B190"
        sSQLcmd += ",tb1.G0B191 as tb1_G0B191"
        sSQLcmd += ",tb1.G0B192 as tb1_G0B192"
        sSQLcmd += ",tb1.G0B195 as tb1_G0B195"
        sSQLcmd += ",tb1.G0B200 as tb1_G0B200"
        sSQLcmd += ",tb1.G0B201 as tb1_G0B201"
        sSQLcmd += ",tb1.G0B205 as tb1_G0B205"
        sSQLcmd += ",tb1.G0B207 as tb1_G0B207"
        sSQLcmd += ",tb1.G0B215 as tb1_G0B215"
        sSQLcmd += ",tb1.G0B217 as tb1_G0B217"
        sSQLcmd += ",tb1.GYB7_1 as tb1_GYB7_1"
        sSQLcmd += ",tb1.GYB7_2 as tb1_GYB7_2"
        sSQLcmd += ",tb1.GYB8_1 as tb1_GYB8_1"
        sSQLcmd += ",tb1.GYB8_2 as tb1_GYB8_2"
        sSQLcmd += ",tb1.GYB9_1 as tb1_GYB9_1"
        sSQLcmd += ",tb1.RITU01 as tb1_RITU01"
        sSQLcmd += ",tb1.RITU02 as tb1_RITU02"
        sSQLcmd += ",tb1.RITU03 as tb1_RITU03"
        sSQLcmd += ",tb1.MSG101 as tb1_MSG101"
        sSQLcmd += ",tb1.MSG102 as tb1_MSG102"
        sSQLcmd += ",tb1.MSG103 as tb1_MSG103"
        ' From here on, the columns come from GETUB02 (tb2), starting at G0B220, while the tb1
        ' list above ends at MSG103.
        sSQLcmd += ",tb2.G0B220 as tb2_G0B220"
        sSQLcmd += ",tb2.G0B222 as tb2_G0B222"
        sSQLcmd += ",tb2.G0B223 as tb2_G0B223"
        sSQLcmd += ",tb2.G0B224 as tb2_G0B224"
        sSQLcmd += ",tb2.G0B226 as tb2_G0B226"
        sSQLcmd += ",tb2.G0B228 as tb2_G0B228"
        sSQLcmd += ",tb2.G0B229 as tb2_G0B229"
        sSQLcmd += ",tb2.G0B231 as tb2_G0B231"
        sSQLcmd += ",tb2.G0B235 as tb2_G0B235"
        sSQLcmd += ",tb2.G0B236 as tb2_G0B236"
        sSQLcmd += ",tb2.G0B237 as tb2_G0B237"
        sSQLcmd += ",tb2.G0B241 as tb2_G0B241"
        sSQLcmd += ",tb2.G0B243 as tb2_G0B243"
        sSQLcmd += ",tb2.G0B244 as tb2_G0B244"
        sSQLcmd += ",tb2.G0B246 as tb2_G0B246"
        sSQLcmd += ",tb2.G0B248 as tb2_G0B248"
        sSQLcmd += ",tb2.G0B249 as tb2_G0B249"
        sSQLcmd += ",tb2.G0B250 as tb2_G0B250"
        sSQLcmd += ",tb2.G0B251 as tb2_G0B251"
        sSQLcmd += ",tb2.G0B252 as tb2_G0B252"
        sSQLcmd += ",tb2.G0B253 as tb2_G0B253"
        sSQLcmd += ",tb2.G0B254 as tb2_G0B254"
        sSQLcmd += ",tb2.G0B255 as tb2_G0B255"
        sSQLcmd += ",tb2.G0B256 as tb2_G0B256"
        sSQLcmd += ",tb2.G0B257 as tb2_G0B257"
        sSQLcmd += ",tb2.G0B258 as tb2_G0B258"
        sSQLcmd += ",tb2.G0B259 as tb2_G0B259"
        sSQLcmd += ",tb2.G0B260 as tb2_G0B260"
        sSQLcmd += ",tb2.G0B278 as tb2_G0B278"
        sSQLcmd += ",tb2.G0B279 as tb2_G0B279"
        sSQLcmd += ",tb2.G0B280 as tb2_G0B280"
        sSQLcmd += ",tb2.G0B281 as tb2_G0B281"
        sSQLcmd += ",tb2.G0B282 as tb2_G0B282"
        sSQLcmd += ",tb2.G0B283 as tb2_G0B283"
        sSQLcmd += ",tb2.G0B284 as tb2_G0B284"
        sSQLcmd += ",tb2.G0B285 as tb2_G0B285"
        sSQLcmd += ",tb2.G0B286 as tb2_G0B286"
        sSQLcmd += ",tb2.G0B287 as tb2_G0B287"
        sSQLcmd += ",tb2.G0B288 as tb2_G0B288"
        sSQLcmd += ",tb2.G0B299 as tb2_G0B299"
        sSQLcmd += ",tb2.G0B316 as tb2_G0B316"
        sSQLcmd += ",tb2.G0B328 as tb2_G0B328"
        sSQLcmd += ",tb2.G0B329 as tb2_G0B329"
        sSQLcmd += ",tb2.G0B330 as tb2_G0B330"
        sSQLcmd += ",tb2.G0B331 as tb2_G0B331"
        sSQLcmd += ",tb2.G0B332 as tb2_G0B332"
        sSQLcmd += ",tb2.G0B333 as tb2_G0B333"
        sSQLcmd += ",tb2.G0B334 as tb2_G0B334"
        sSQLcmd += ",tb2.G0B479 as tb2_G0B479"
        sSQLcmd += ",tb2.G0B480 as tb2_G0B480"
        sSQLcmd += ",tb2.G0B481 as tb2_G0B481"
        sSQLcmd += ",tb2.G0B487 as tb2_G0B487"
        sSQLcmd += ",tb2.G0B491 as tb2_G0B491"
        sSQLcmd += ",tb2.G0B492 as tb2_G0B492"
        sSQLcmd += ",tb2.G0B494 as tb2_G0B494"
        sSQLcmd += ",tb2.G0B495 as tb2_G0B495"
        sSQLcmd += ",tb2.G0B496 as tb2_G0B496"
        sSQLcmd += ",tb2.G0B497 as tb2_G0B497"
        sSQLcmd += ",tb2.G0B498 as tb2_G0B498"
        sSQLcmd += ",tb2.G0B499 as tb2_G0B499"
        sSQLcmd += ",tb2.G0B500 as tb2_G0B500"
        sSQLcmd += ",tb2.G0B501 as tb2_G0B501"
        sSQLcmd += ",tb2.G0B502 as tb2_G0B502"
        sSQLcmd += ",tb2.G0B503 as tb2_G0B503"
        sSQLcmd += ",tb2.G0B504 as tb2_G0B504"
        sSQLcmd += ",tb2.G0B505 as tb2_G0B505"
        sSQLcmd += ",tb2.G0B506 as tb2_G0B506"
        sSQLcmd += ",tb2.G0B507 as tb2_G0B507"
        sSQLcmd += ",tb2.G0B534 as tb2_G0B534"
        sSQLcmd += ",tb2.G0B535 as tb2_G0B535"
        sSQLcmd += ",tb2.G0B536 as tb2_G0B536"
        sSQLcmd += ",tb2.G0B537 as tb2_G0B537"
        sSQLcmd += ",tb2.G0B538 as tb2_G0B538"
        sSQLcmd += ",tb2.G0B539 as tb2_G0B539"
        ' UPDCHK exists in both tables. The tb1_ and tb2_ aliases are what keep its two values
        ' apart in the result.
        sSQLcmd += ",tb1.UPDCHK as tb1_UPDCHK"
        sSQLcmd += ",tb2.UPDCHK as tb2_UPDCHK"

        ' FROM句の生成
        sSQLcmd &= " from GETUB0 as tb1"
        ' The inner join matches on all four keys: TCD, HCD, NENDO and TUKI. A record present in
        ' only one of the two tables yields no row.
        sSQLcmd &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        ' WHERE句の生成
        sSQLcmd = sSQLcmd & "  where tb1.TCD = " & (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) & " " _
                & " and " _
                & " tb1.HCD = " & (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()) & " " _
                & " and " _
                & " tb1.NENDO = '" & (gﾈﾝﾄﾞ) & "' " _
                & " and " _
                & " tb1.TUKI = '" & (gﾈﾝｹﾞﾂ) & "'"
        ' In the filter above, TCD and HCD are written without quotes, while NENDO and TUKI are
        ' placed inside single quotes. For example, a TCD value of 13 and a NENDO value of N
        ' produce tb1.TCD = 13 and tb1.NENDO = 'N' in the text.
        sSQLcmd &= ";"

        ' The returned string ends in the semicolon added above and holds the four shared key
        ' values written directly into its text.
        Return sSQLcmd
    End Function

End Class
