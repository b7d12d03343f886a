' Validates this page's entry fields against a fixed list of error codes, and builds the SQL text
' that loads the page's record. Data_Check resets colours and marks, opens a ClsCheck and copies
' the page-level keys into it. It runs the checker's preparation calls in a set order, then asks
' cm.Exist about each code. Each hit marks labels, paints fields red and adds to a count shown on
' the page, and the error-list print page is then opened. Sql_Select_Set joins GETUB0 and GETUB02
' on TCD, HCD, NENDO and TUKI and filters on the same four page-level values that Data_Check
' copies into the checker, so both methods work on one record.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class GB0画91
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once every rule has been evaluated, whatever the error count, and False only
    ''' when an exception is caught, because the False set at the start is then never replaced.
    ''' Callers cannot read pass or fail from the result; the count is left on the page in エラー数 and
    ''' エラー表示. Each rule block stands alone with no Else, so one run can fire any number of them,
    ''' and the order of the blocks decides which box is remembered first.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' The colour reset runs before anything else so that boxes painted red by an earlier run
        ' do not carry over. The Catch block repeats it after a failure.
        BkColorReset()
        Data_Check = False    'エラーあり

        ' A new checker is created on every call and closed in the Finally at the end, so no
        ' ClsCheck instance outlives one run.
        Dim mcm As New ClsCheck
        ' Open and the property copies below run before the Try, so an exception here goes
        ' straight to the caller: JMsgBox is not shown and the Finally that calls Close does not
        ' run. The keys are assigned only after Open has returned.
        Call mcm.Open()
        mcm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        mcm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        mcm.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        mcm.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        mcm.gdiv = gdiv

        ' Holds the first text box that fails a rule, in the order the rules are listed. Every
        ' capture is guarded by Is Nothing, so later failures never replace it. Example: if
        ' EGBC155 and EGBC129 both fail, it ends as B220, because EGBC155 is tested first.
        Dim ｷｬｯｼｭﾌｫｰｶｽ As TextBox = Nothing
        ' Counts fired rules, not marked labels or red boxes. A rule that marks two labels adds
        ' one, and two rules that mark the same label add two.
        Dim エラー件数 As Integer = 0

        Try
            'エラー数クリア
            エラー件数 = 0

            'エラーﾏｰｸ消去
            B21MK.Text = "" ' 燃料油税
            ' Every mark label that a rule below can set is blanked here, so a label left from an
            ' earlier run cannot show ERR or CHK for a rule that now passes. B140MK must be blank
            ' for the CHK test further down to write anything.
            B22MK.Text = "" ' 消費税
            B41MK.Text = "" ' エラーﾏｰｸ
            B42MK.Text = "" ' エラーﾏｰｸ
            B43MK.Text = "" ' エラーﾏｰｸ
            B72MK.Text = "" ' エラーﾏｰｸ
            B73MK.Text = "" ' エラーﾏｰｸ
            B74MK.Text = "" ' エラーﾏｰｸ
            B75MK.Text = "" ' エラーﾏｰｸ
            B80MK.Text = "" ' エラーﾏｰｸ
            B81MK.Text = "" ' エラーﾏｰｸ
            B82MK.Text = "" ' エラーﾏｰｸ
            B83MK.Text = "" ' エラーﾏｰｸ
            B85MK.Text = "" ' エラーﾏｰｸ
            B95MK.Text = "" ' エラーﾏｰｸ
            B96MK.Text = "" ' エラーﾏｰｸ
            B102MK.Text = "" ' エラーﾏｰｸ
            B108MK.Text = "" ' エラーﾏｰｸ
            B109MK.Text = "" ' エラーﾏｰｸ
            B110MK.Text = "" ' エラーﾏｰｸ
            B111MK.Text = "" ' エラーﾏｰｸ
            B112MK.Text = "" ' エラーﾏｰｸ
            B113MK.Text = "" ' エラーﾏｰｸ
            B114MK.Text = "" ' エラーﾏｰｸ
            B119MK.Text = "" ' エラーﾏｰｸ
            B123MK.Text = "" ' エラーﾏｰｸ
            B124MK.Text = "" ' エラーﾏｰｸ
            B129MK.Text = "" ' エラーﾏｰｸ
            B133MK.Text = "" ' エラーﾏｰｸ
            B134MK.Text = "" ' エラーﾏｰｸ
            B139MK.Text = "" ' エラーﾏｰｸ
            B140MK.Text = "" ' エラーﾏｰｸ
            B152MK.Text = "" ' エラーﾏｰｸ
            B156MK.Text = "" ' エラーﾏｰｸ
            B159MK.Text = "" ' エラーﾏｰｸ
            B175MK.Text = "" ' エラーﾏｰｸ
            B176MK.Text = "" ' エラーﾏｰｸ
            B177MK.Text = "" ' エラーﾏｰｸ
            B186MK.Text = "" ' エラーﾏｰｸ
            B187MK.Text = "" ' エラーﾏｰｸ
            B188MK.Text = "" ' エラーﾏｰｸ
            B189MK.Text = "" ' エラーﾏｰｸ
            B220MK.Text = "" ' エラーﾏｰｸ
            B221MK.Text = "" ' エラーﾏｰｸ
            B231MK.Text = "" ' エラーﾏｰｸ
            B233MK.Text = "" ' エラーﾏｰｸ
            B247MK.Text = "" ' エラーﾏｰｸ
            B305MK.Text = "" ' エラーﾏｰｸ
            B306MK.Text = "" ' エラーﾏｰｸ
            B310MK.Text = "" ' エラーﾏｰｸ
            B311MK.Text = "" ' エラーﾏｰｸ
            B312MK.Text = "" ' エラーﾏｰｸ
            B313MK.Text = "" ' エラーﾏｰｸ
            B318MK.Text = "" ' エラーﾏｰｸ
            B319MK.Text = "" ' エラーﾏｰｸ
            B320MK.Text = "" ' エラーﾏｰｸ
            B322MK.Text = "" ' エラーﾏｰｸ

            'ピボット情報クリア
            ｷｬｯｼｭﾌｫｰｶｽ = Nothing

            'エラーラインワーク削除
            Call mcm.GERRW削()

            'チェック前付加価値画面データ保存処理
            Call mcm.GB0CHK81(0)

            '可変エラーリスト表示
            Call mcm.GNERR作(41)

            'マスターエラー
            If cm.Exist(1, "EGBC155", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' Each rule block has the same shape. cm.Exist is called with 1, an error code,
                ' GNERR, ERRCD and a condition. When it returns True, the block marks its labels
                ' ERR, adds one to the count, records the first failing box and paints its boxes
                ' red. These calls come only after the three mcm calls above, so that order must
                ' be kept.
                B220MK.Text = "ERR" : B231MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B220
                B220.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 建物の課税仕入れに係る消費税額
                B231.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 建物の課税仕入れに係る消費税額
            End If

            If cm.Exist(1, "EGBC129", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B175MK.Text = "ERR" : B186MK.Text = "ERR" : エラー件数 += 1
                ' EGBC129 and EGBC130 each mark a pair of boxes (B175 with B186, B177 with B188),
                ' but only the first box of each pair is offered as the remembered box.
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B175
                B175.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 「４を２で割る」
                B186.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 消費税額とみなされる額
            End If

            If cm.Exist(1, "EGBC135", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B176MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B176
                B176.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 「４を２で割る」
            End If

            ' B81 is marked by three rules: EGBC157 here and EGBC024 and EGBC025 further down. If
            ' all three fire, the count rises by three while B81MK shows a single ERR.
            If cm.Exist(1, "EGBC157", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B81MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B81
                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 調整対象旧税率課税売上高
            End If

            If cm.Exist(1, "EGBC156", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B221MK.Text = "ERR" : B233MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B221
                B221.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' その他の課税仕入れに係る消費税額
                B233.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 課税仕入れに係る消費税額
            End If

            If cm.Exist(1, "EGBC130", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B177MK.Text = "ERR" : B188MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B177
                B177.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' その他の課税仕入れに係る消費税額
                B188.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 消費税額とみなされる額
            End If

            ' B72, B73, B75 and B152 are each marked by two rules, EGBC136 to EGBC139 here and
            ' EGBC158 to EGBC161 further down, so each of these boxes can add up to two to the
            ' count.
            If cm.Exist(1, "EGBC136", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B72MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B72
                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 軽減対象税率適用課税売上高７．８％（注）５
            End If

            If cm.Exist(1, "EGBC137", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B73MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B73
                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 課税売上高６．２４％（注）５
            End If

            If cm.Exist(1, "EGBC138", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B75MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B75
                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 課税売上高６．３％（注）５
            End If

            If cm.Exist(1, "EGBC139", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B152MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B152
                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 課税売上高６．３％（注）５
            End If

            ' Writing ERR again on a label that already holds ERR changes nothing visible, but the
            ' count still rises for this rule.
            If cm.Exist(1, "EGBC024", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B81MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B81
                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 調整対象旧税率課税売上高（注）５
            End If

            If cm.Exist(1, "EGBC025", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B81MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B81
                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 調整対象旧税率課税売上高（注）５
            End If

            ' B82 is tied only to EGBC026, unlike B81 just above.
            If cm.Exist(1, "EGBC026", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B82MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B82
                B82.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 調整対象旧税率課税売上高（注）５
            End If

            ' EGBC163 and EGBC164 both mark B305, and EGBC165 and EGBC166 both mark B306. If one
            ' of a pair fires, the count rises by 1; if both fire, it rises by 2. The label reads
            ' ERR either way.
            If cm.Exist(1, "EGBC163", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B305MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B305
                B305.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 売上対価の返還等に　　　　　　　　　　　　　　　　　　　係る課税売上高
            End If

            If cm.Exist(1, "EGBC164", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B305MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B305
                B305.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 売上対価の返還等に　　　　　　　　　　　　　　　　　　　係る課税売上高
            End If

            If cm.Exist(1, "EGBC165", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B306MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B306
                B306.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 売上返還等対価に係る税　　　　　　　　　　　　　　　　　　額
            End If

            If cm.Exist(1, "EGBC166", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B306MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B306
                B306.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 売上返還等対価に係る税　　　　　　　　　　　　　　　　　　額
            End If

            ' EGBC167 to EGBC170 each mark a pair: B310 with B318, B311 with B319, B312 with B320
            ' and B313 with B322. The first box of the pair is the one offered as the remembered
            ' box.
            If cm.Exist(1, "EGBC167", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B310MK.Text = "ERR" : B318MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B310
                B310.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' ７．８％（注）７
                B318.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' ７．８％（注）７
            End If

            If cm.Exist(1, "EGBC168", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B311MK.Text = "ERR" : B319MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B311
                B311.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' ６．２４％
                B319.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC169", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B312MK.Text = "ERR" : B320MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B312
                B312.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' ６．３％
                B320.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC170", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B313MK.Text = "ERR" : B322MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B313
                B313.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 返還等対価に係る消費税額
                B322.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 返還等対価に係る消費税に　　　　　　　　　　　　　　　　　系る地方消費税額
            End If

            ' B247, B156 and B140 each have one ERR rule in this group. B140 is also touched by
            ' EGBC162 further down.
            If cm.Exist(1, "EGBC151", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B247MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B247
                B247.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' この課税期間における控除
            End If

            If cm.Exist(1, "EGBC051", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B156MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B156
                B156.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' この課税期間における控除
            End If

            If cm.Exist(1, "EGBC148", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B140MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B140
                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' この課税期間における控除
            End If

            ' B21 and B22 are checked only here. Their labels are the first two blanked at the
            ' start of the Try.
            If cm.Exist(1, "EGBC019", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B21MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B21
                B21.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 燃料油税
            End If

            If cm.Exist(1, "EGBC020", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B22MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B22
                B22.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 消費税
            End If

            If cm.Exist(1, "EGBC027", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B83MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B83
                B83.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' その他
            End If

            ' B123 and B133 each have a single rule, so each adds at most one to the count.
            If cm.Exist(1, "EGBC146", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B123MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B123
                B123.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 控除対象仕入税額
            End If

            If cm.Exist(1, "EGBC147", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B133MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B133
                B133.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 控除対象仕入税額
            End If

            ' This group is the second rule for B72, B73, B75 and B152. Where the earlier group
            ' already fired, only the count changes.
            If cm.Exist(1, "EGBC158", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B72MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B72
                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 軽減対象税率適用課税売上高
            End If

            If cm.Exist(1, "EGBC159", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B73MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B73
                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 標準税率課税売上高
            End If

            If cm.Exist(1, "EGBC160", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B75MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B75
                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 非課税売上高
            End If

            If cm.Exist(1, "EGBC161", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                B152MK.Text = "ERR" : エラー件数 += 1
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B152
                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 課税売上高
            End If

            If cm.Exist(1, "EGBC162", "GNERR", "ERRCD", "正誤 = '△'") = True Then
                ' This rule filters on '△' rather than '×' and writes CHK rather than ERR, but it
                ' still adds to the count and turns B140 red. EGBC148 above also marks B140; when
                ' both fail the label keeps ERR.
                If B140MK.Text = "" Then B140MK.Text = "CHK"
                エラー件数 += 1
                ' B140 becomes the remembered box here only if no earlier rule has captured one.
                ' EGBC148 targets the same box earlier, so when both fire, B140 is already held
                ' from that rule.
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B140
                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000") ' 課税売上高
            End If

            ' This rule sets four mark labels, colours their fields and adds only 1 to the count.
            If cm.Exist(1, "EGBC035", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' ｸﾚｼﾞｯﾄｶｰﾄﾞ等を使用している場合の書類保存に係る例外規定　「相手先、取引日付、金額（算用数字のみ） 」
                B108MK.Text = "ERR" : B109MK.Text = "ERR" : B111MK.Text = "ERR" : B112MK.Text = "ERR"
                ' B108, the first of this rule's four boxes, is the candidate for the remembered
                ' box. Here the count is added after the painting rather than next to the labels,
                ' with the same result.
                If ｷｬｯｼｭﾌｫｰｶｽ Is Nothing Then ｷｬｯｼｭﾌｫｰｶｽ = B108
                B108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                エラー件数 += 1
            End If
            エラー表示.Visible = True
            エラー数.Text = エラー件数
            'エラーリスト印刷
            pm.gikbn1 = 1
            ' pm.gikbn1 is set to 1 and pm is stored in Session("Param") before Window_Open is
            ' called, so the value is already in session when the print URL with P=ERR1 is passed
            ' on.
            Session("Param") = pm
            ' The print page is requested on every run that reaches this point, including runs
            ' where the count is 0. The text of エラー表示 is set only after this call.
            Call Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー　" + エラー件数.ToString("#0") + " 件"
            Return True    'エラーあり

        Catch ex As Exception
            ' A caught exception shows its message through JMsgBox, and the function then leaves
            ' with the False set at the start.
            Call JMsgBox("Data_Check", ex.Message)
            Call BkColorReset()
        Finally
            ' Close runs on every path that entered the Try: after the Return True and after the
            ' Catch.
            Call mcm.Close()
        End Try
    End Function

    '選択文字列設定
    Private Function Sql_Select_Set() As String
        ' Builds the statement one fragment at a time: "select ", then the first column with no
        ' leading comma, then every other column with a leading comma, then the from, join and
        ' where clauses and a closing semicolon. Each column is renamed to its table alias, an
        ' underscore and its name; for example, tb1.G0B033 becomes tb1_G0B033. A reader of the
        ' result must look columns up by these prefixed names.
        Sql_Select_Set = ""
        Sql_Select_Set = "select "

        ''付加価値綱
        Sql_Select_Set += " tb1.TUKI as tb1_TUKI"
        ' A column added before TUKI must carry no comma, and TUKI would then need one, or the
        ' generated statement breaks.
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.G0B033 as tb1_G0B033"
        Sql_Select_Set += ",tb1.GYB4_2 as tb1_GYB4_2"
        Sql_Select_Set += ",tb1.GYB5_2 as tb1_GYB5_2"
        Sql_Select_Set += ",tb1.GYB6_2 as tb1_GYB6_2"
        Sql_Select_Set += ",tb1.G0B035 as tb1_G0B035"
        Sql_Select_Set += ",tb1.G0B036 as tb1_G0B036"
        Sql_Select_Set += ",tb1.G0B037 as tb1_G0B037"
        Sql_Select_Set += ",tb1.G0B038 as tb1_G0B038"
        Sql_Select_Set += ",tb1.G0B039 as tb1_G0B039"
        Sql_Select_Set += ",tb1.G0B044 as tb1_G0B044"
        Sql_Select_Set += ",tb1.G0B071 as tb1_G0B071"
        Sql_Select_Set += ",tb1.G0B072 as tb1_G0B072"
        Sql_Select_Set += ",tb1.G0B073 as tb1_G0B073"
        Sql_Select_Set += ",tb1.G0B075 as tb1_G0B075"
        Sql_Select_Set += ",tb1.G0B152 as tb1_G0B152"
        Sql_Select_Set += ",tb1.G0B154 as tb1_G0B154"
        Sql_Select_Set += ",tb1.G0B077 as tb1_G0B077"
        Sql_Select_Set += ",tb1.G0B078 as tb1_G0B078"
        Sql_Select_Set += ",tb1.G0B079 as tb1_G0B079"
        Sql_Select_Set += ",tb1.G0B082 as tb1_G0B082"
        Sql_Select_Set += ",tb1.G0B156 as tb1_G0B156"
        Sql_Select_Set += ",tb1.G0B084 as tb1_G0B084"
        Sql_Select_Set += ",tb1.G0B174 as tb1_G0B174"
        Sql_Select_Set += ",tb1.G0B091 as tb1_G0B091"
        Sql_Select_Set += ",tb1.G0B092 as tb1_G0B092"
        Sql_Select_Set += ",tb1.G0B093 as tb1_G0B093"
        Sql_Select_Set += ",tb1.G0B094 as tb1_G0B094"
        Sql_Select_Set += ",tb1.G0B098 as tb1_G0B098"
        Sql_Select_Set += ",tb1.G0B099 as tb1_G0B099"
        Sql_Select_Set += ",tb1.G0B101 as tb1_G0B101"
        Sql_Select_Set += ",tb1.G0B097 as tb1_G0B097"
        Sql_Select_Set += ",tb1.G0B096 as tb1_G0B096"
        Sql_Select_Set += ",tb1.G0B102 as tb1_G0B102"
        Sql_Select_Set += ",tb1.G0B103 as tb1_G0B103"
        Sql_Select_Set += ",tb1.G0B104 as tb1_G0B104"
        Sql_Select_Set += ",tb1.G0B105 as tb1_G0B105"
        Sql_Select_Set += ",tb1.G0B107 as tb1_G0B107"
        Sql_Select_Set += ",tb1.G0B115 as tb1_G0B115"
        Sql_Select_Set += ",tb1.G0B116 as tb1_G0B116"
        Sql_Select_Set += ",tb1.G0B117 as tb1_G0B117"
        Sql_Select_Set += ",tb1.G0B114 as tb1_G0B114"

        ' The blank lines only group the tb1 columns in the source. Column order here sets only
        ' the order of fields in the result row, because readers look fields up by alias.
        Sql_Select_Set += ",tb1.G0B119 as tb1_G0B119"
        Sql_Select_Set += ",tb1.G0B120 as tb1_G0B120"
        Sql_Select_Set += ",tb1.G0B121 as tb1_G0B121"
        Sql_Select_Set += ",tb1.G0B122 as tb1_G0B122"

        Sql_Select_Set += ",tb1.G0B124 as tb1_G0B124"
        Sql_Select_Set += ",tb1.G0B125 as tb1_G0B125"
        Sql_Select_Set += ",tb1.G0B126 as tb1_G0B126"
        Sql_Select_Set += ",tb1.G0B127 as tb1_G0B127"

        Sql_Select_Set += ",tb1.G0B129 as tb1_G0B129"
        Sql_Select_Set += ",tb1.G0B130 as tb1_G0B130"
        Sql_Select_Set += ",tb1.G0B131 as tb1_G0B131"
        Sql_Select_Set += ",tb1.G0B132 as tb1_G0B132"

        Sql_Select_Set += ",tb1.G0B134 as tb1_G0B134"
        Sql_Select_Set += ",tb1.G0B135 as tb1_G0B135"
        Sql_Select_Set += ",tb1.G0B136 as tb1_G0B136"
        Sql_Select_Set += ",tb1.G0B137 as tb1_G0B137"

        Sql_Select_Set += ",tb1.G0B159 as tb1_G0B159"
        Sql_Select_Set += ",tb1.G0B160 as tb1_G0B160"
        Sql_Select_Set += ",tb1.G0B161 as tb1_G0B161"
        Sql_Select_Set += ",tb1.G0B162 as tb1_G0B162"

        Sql_Select_Set += ",tb1.G0B139 as tb1_G0B139"
        Sql_Select_Set += ",tb1.G0B140 as tb1_G0B140"
        Sql_Select_Set += ",tb1.G0B141 as tb1_G0B141"
        Sql_Select_Set += ",tb1.G0B142 as tb1_G0B142"

        Sql_Select_Set += ",tb1.GYB7_1 as tb1_GYB7_1"
        Sql_Select_Set += ",tb1.GYB7_2 as tb1_GYB7_2"
        Sql_Select_Set += ",tb1.GYB8_1 as tb1_GYB8_1"
        Sql_Select_Set += ",tb1.GYB8_2 as tb1_GYB8_2"
        Sql_Select_Set += ",tb1.GYB9_1 as tb1_GYB9_1"

        Sql_Select_Set += ",tb1.G0B175 as tb1_G0B175"
        Sql_Select_Set += ",tb1.G0B176 as tb1_G0B176"
        Sql_Select_Set += ",tb1.G0B177 as tb1_G0B177"
        Sql_Select_Set += ",tb1.G0B186 as tb1_G0B186"
        Sql_Select_Set += ",tb1.G0B188 as tb1_G0B188"
        Sql_Select_Set += ",tb1.G0B208 as tb1_G0B208"
        Sql_Select_Set += ",tb1.G0B209 as tb1_G0B209"
        Sql_Select_Set += ",tb1.G0B201 as tb1_G0B201"
        Sql_Select_Set += ",tb1.G0B185 as tb1_G0B185"
        Sql_Select_Set += ",tb1.G0B210 as tb1_G0B210"
        Sql_Select_Set += ",tb1.G0B211 as tb1_G0B211"

        Sql_Select_Set += ",tb1.G0B030 as tb1_G0B030"
        Sql_Select_Set += ",tb1.G0B207 as tb1_G0B207"

        Sql_Select_Set += ",tb1.G0B090 as tb1_G0B090"
        Sql_Select_Set += ",tb1.G0B021 as tb1_G0B021"
        Sql_Select_Set += ",tb1.G0B187 as tb1_G0B187"

        Sql_Select_Set += ",tb1.G0B074 as tb1_G0B074"
        Sql_Select_Set += ",tb1.G0B022 as tb1_G0B022"
        Sql_Select_Set += ",tb1.G0B189 as tb1_G0B189"

        Sql_Select_Set += ",tb1.G0B023 as tb1_G0B023"
        Sql_Select_Set += ",tb1.G0B190 as tb1_G0B190"

        Sql_Select_Set += ",tb1.G0B080 as tb1_G0B080"
        Sql_Select_Set += ",tb1.G0B081 as tb1_G0B081"
        Sql_Select_Set += ",tb1.G0B083 as tb1_G0B083"
        Sql_Select_Set += ",tb1.G0B085 as tb1_G0B085"

        Sql_Select_Set += ",tb1.G0B040 as tb1_G0B040"
        Sql_Select_Set += ",tb1.G0B095 as tb1_G0B095"
        Sql_Select_Set += ",tb1.G0B041 as tb1_G0B041"
        Sql_Select_Set += ",tb1.G0B042 as tb1_G0B042"
        Sql_Select_Set += ",tb1.G0B043 as tb1_G0B043"
        Sql_Select_Set += ",tb1.G0B100 as tb1_G0B100"

        Sql_Select_Set += ",tb1.G0B106 as tb1_G0B106"
        Sql_Select_Set += ",tb1.G0B108 as tb1_G0B108"
        Sql_Select_Set += ",tb1.G0B109 as tb1_G0B109"
        Sql_Select_Set += ",tb1.G0B110 as tb1_G0B110"
        Sql_Select_Set += ",tb1.G0B111 as tb1_G0B111"
        Sql_Select_Set += ",tb1.G0B112 as tb1_G0B112"
        Sql_Select_Set += ",tb1.G0B113 as tb1_G0B113"

        Sql_Select_Set += ",tb1.G0B118 as tb1_G0B118"
        Sql_Select_Set += ",tb1.G0B123 as tb1_G0B123"
        Sql_Select_Set += ",tb1.G0B128 as tb1_G0B128"
        Sql_Select_Set += ",tb1.G0B133 as tb1_G0B133"
        Sql_Select_Set += ",tb1.G0B138 as tb1_G0B138"
        Sql_Select_Set += ",tb1.G0B163 as tb1_G0B163"
        Sql_Select_Set += ",tb1.G0B143 as tb1_G0B143"

        ' RITU and MSG columns come from tb1 like the G0B and GYB columns above, and get the same
        ' tb1_ prefix.
        Sql_Select_Set += ",tb1.RITU01 as tb1_RITU01"
        Sql_Select_Set += ",tb1.RITU02 as tb1_RITU02"
        Sql_Select_Set += ",tb1.RITU03 as tb1_RITU03"

        Sql_Select_Set += ",tb1.MSG101 as tb1_MSG101"
        Sql_Select_Set += ",tb1.MSG102 as tb1_MSG102"
        Sql_Select_Set += ",tb1.MSG103 as tb1_MSG103"


        ''消費税綱
        Sql_Select_Set += ",tb2.G0B220 as tb2_G0B220"
        ' tb2 columns take the tb2_ prefix. No G0B name here is also selected from tb1, so none of
        ' these aliases collides with a tb1 alias.
        Sql_Select_Set += ",tb2.G0B231 as tb2_G0B231"
        Sql_Select_Set += ",tb2.G0B221 as tb2_G0B221"
        Sql_Select_Set += ",tb2.G0B233 as tb2_G0B233"

        Sql_Select_Set += ",tb2.G0B246 as tb2_G0B246"
        Sql_Select_Set += ",tb2.G0B247 as tb2_G0B247"
        Sql_Select_Set += ",tb2.G0B259 as tb2_G0B259"
        Sql_Select_Set += ",tb2.G0B255 as tb2_G0B255"

        Sql_Select_Set += ",tb2.G0B278 as tb2_G0B278"
        Sql_Select_Set += ",tb2.G0B279 as tb2_G0B279"
        Sql_Select_Set += ",tb2.G0B280 as tb2_G0B280"
        Sql_Select_Set += ",tb2.G0B281 as tb2_G0B281"

        Sql_Select_Set += ",tb2.G0B325 as tb2_G0B325"
        Sql_Select_Set += ",tb2.G0B296 as tb2_G0B296"
        Sql_Select_Set += ",tb2.G0B293 as tb2_G0B293"
        Sql_Select_Set += ",tb2.G0B295 as tb2_G0B295"
        Sql_Select_Set += ",tb2.G0B473 as tb2_G0B473"
        Sql_Select_Set += ",tb2.G0B474 as tb2_G0B474"
        Sql_Select_Set += ",tb2.G0B475 as tb2_G0B475"

        Sql_Select_Set += ",tb2.G0B298 as tb2_G0B298"
        Sql_Select_Set += ",tb2.G0B294 as tb2_G0B294"

        Sql_Select_Set += ",tb2.G0B302 as tb2_G0B302"
        Sql_Select_Set += ",tb2.G0B301 as tb2_G0B301"

        Sql_Select_Set += ",tb2.G0B305 as tb2_G0B305"
        Sql_Select_Set += ",tb2.G0B306 as tb2_G0B306"
        Sql_Select_Set += ",tb2.G0B307 as tb2_G0B307"
        Sql_Select_Set += ",tb2.G0B308 as tb2_G0B308"

        Sql_Select_Set += ",tb2.G0B313 as tb2_G0B313"
        Sql_Select_Set += ",tb2.G0B315 as tb2_G0B315"
        Sql_Select_Set += ",tb2.G0B310 as tb2_G0B310"
        Sql_Select_Set += ",tb2.G0B311 as tb2_G0B311"
        Sql_Select_Set += ",tb2.G0B317 as tb2_G0B317"
        Sql_Select_Set += ",tb2.G0B318 as tb2_G0B318"
        Sql_Select_Set += ",tb2.G0B319 as tb2_G0B319"
        Sql_Select_Set += ",tb2.G0B322 as tb2_G0B322"

        Sql_Select_Set += ",tb2.G0B254 as tb2_G0B254"
        Sql_Select_Set += ",tb2.G0B232 as tb2_G0B232"
        Sql_Select_Set += ",tb2.G0B234 as tb2_G0B234"
        Sql_Select_Set += ",tb2.G0B235 as tb2_G0B235"
        Sql_Select_Set += ",tb2.G0B297 as tb2_G0B297"

        Sql_Select_Set += ",tb2.G0B299 as tb2_G0B299"
        Sql_Select_Set += ",tb2.G0B309 as tb2_G0B309"
        Sql_Select_Set += ",tb2.G0B300 as tb2_G0B300"
        Sql_Select_Set += ",tb2.G0B303 as tb2_G0B303"

        Sql_Select_Set += ",tb2.G0B304 as tb2_G0B304"
        Sql_Select_Set += ",tb2.G0B312 as tb2_G0B312"
        Sql_Select_Set += ",tb2.G0B320 as tb2_G0B320"
        Sql_Select_Set += ",tb2.G0B314 as tb2_G0B314"
        Sql_Select_Set += ",tb2.G0B321 as tb2_G0B321"
        Sql_Select_Set += ",tb2.G0B323 as tb2_G0B323"
        Sql_Select_Set += ",tb2.G0B316 as tb2_G0B316"

        Sql_Select_Set += ",tb2.G0B226 as tb2_G0B226"
        Sql_Select_Set += ",tb2.G0B244 as tb2_G0B244"
        Sql_Select_Set += ",tb2.G0B229 as tb2_G0B229"

        Sql_Select_Set += ",tb2.G0B256 as tb2_G0B256"
        Sql_Select_Set += ",tb2.G0B260 as tb2_G0B260"
        Sql_Select_Set += ",tb2.G0B257 as tb2_G0B257"

        Sql_Select_Set += ",tb2.G0B282 as tb2_G0B282"

        '更新チェック
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        ' UPDCHK exists in both tables. The aliases tb1_UPDCHK and tb2_UPDCHK keep the two values
        ' apart in one result row; without distinct aliases, the row would have two columns with
        ' the same name.
        Sql_Select_Set += ",tb2.UPDCHK as tb2_UPDCHK"

        ' GETUB0 is given the alias tb1 and GETUB02 the alias tb2. Every tb1_ and tb2_ column
        ' above depends on these two short names.
        Sql_Select_Set += " from GETUB0 as tb1"      '付加価値綱
        ' The inner join matches on all four key columns, so a tb1 row is returned only when a tb2
        ' row with the same TCD, HCD, NENDO and TUKI exists. If either table lacks the record, the
        ' query returns no rows.
        Sql_Select_Set += " inner join GETUB02 as tb2 on tb1.TCD = " _
            + " tb2.TCD and tb1.HCD = " _
            + " tb2.HCD and tb1.NENDO = " _
            + " tb2.NENDO and tb1.TUKI = " _
            + " tb2.TUKI"


        ' TCD and HCD are written as bare numeric literals, while NENDO and TUKI go inside single
        ' quotes. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, gﾈﾝﾄﾞ = 7 and gﾈﾝｹﾞﾂ = 4, the clause
        ' reads where tb1.TCD = 13 and tb1.HCD = 5 and tb1.NENDO = '7' and tb1.TUKI = '4', with
        ' extra spaces. Only tb1 is filtered; the join ties tb2 to the same keys.
        Sql_Select_Set += "  where tb1.TCD = " + (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " " _
         + " and  tb1.HCD = " + (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString + " " _
         + " and  tb1.NENDO = '" + CStr(gﾈﾝﾄﾞ) + "' " _
         + " and  tb1.TUKI = '" + CStr(gﾈﾝｹﾞﾂ) + "'"
        ' The semicolon closes the single statement, and the text built so far is returned through
        ' the function's own name.
        Sql_Select_Set += ";"

    End Function

End Class
