' Validates one record on the page and builds the SQL that reads it. Data_Check copies the page's
' key values onto a ClsCheck object and has it clear old errors, run the check and produce error
' rows. It then asks cm.Exist about each of 19 error codes and marks the matching input boxes and
' "MK" labels. It shows the error count and opens GPRINT.aspx through Session("Param").
' Sql_Select_Set builds the SELECT that joins GETUB0 and GETUB02 for the key values that
' Data_Check passes to ClsCheck.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    ''' <summary>データチェック</summary>
    Private Function Data_Check() As Boolean
        ' Highlights from an earlier run are cleared before anything else, so only the codes found
        ' in this run end up coloured.
        Call BkColorReset()

        ' The result starts as False and becomes True only at the end of the Try block, so a run
        ' that ends in the Catch block returns False.
        Data_Check = False

        ' Open and the key copies below sit outside the Try block, so an exception here skips both
        ' JMsgBox and the Finally that calls Close.
        Dim cc As New ClsCheck
        cc.Open()
        ' These are the globals Sql_Select_Set uses for TCD, HCD, NENDO and TUKI; gdiv is passed
        ' on here but not used by the SQL.
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cc.gdiv = gdiv
        'エラーコントロール格納
        Dim ctrl As TextBox = Nothing
        ' ErrC counts error codes that were hit, not boxes coloured. If EGBC205 and EGBC209 both
        ' hit, B179 is marked twice but it is still one box, while ErrC becomes 2. With all 19
        ' codes hit it reaches 19.
        Dim ErrC As Integer = 0

        Try
            ErrC = 0
            ' All 28 marker labels are blanked first, so no "ERR" left from an earlier postback
            ' remains. Every label that the checks below can set is in this list.
            B152MK.Text = ""
            B333MK.Text = ""
            B334MK.Text = ""
            B72MK.Text = ""
            B73MK.Text = ""
            B75MK.Text = ""
            B123MK.Text = ""
            B133MK.Text = ""
            B140MK.Text = ""
            B175MK.Text = ""
            B179MK.Text = ""
            B181MK.Text = ""
            B186MK.Text = ""
            B200MK.Text = ""
            B220MK.Text = ""
            B231MK.Text = ""
            B248MK.Text = ""
            B249MK.Text = ""
            B250MK.Text = ""
            B251MK.Text = ""
            B258MK.Text = ""
            B284MK.Text = ""
            B287MK.Text = ""
            B253MK.Text = ""
            B108MK.Text = ""
            B109MK.Text = ""
            B111MK.Text = ""
            B112MK.Text = ""
            ' ctrl collects the first box flagged in this run, so it has to start empty here for
            ' the "If ctrl Is Nothing" tests to work.
            ctrl = Nothing

            'エラー項目削除
            cc.GERRW削()
            '必須項目のチェック(0は1行目 ※行目を指定してチェック処理を行う)
            cc.GB0CHK82(0)
            ' The order here matters: old error rows are cleared, the check runs with row index 0
            ' (the first row), and GNERR作 is called, all before any of the Exist queries below.
            cc.GNERR作(41)

            ' Each block asks cm.Exist about one error code from GNERR with the condition 正誤 =
            ' '×'. On a hit it writes "ERR" into the related label(s), adds one to ErrC, and
            ' colours the related box(es) from the string "0xFF0000".
            If cm.Exist(1, "EGBC210", "GNERR", "ERRCD", "正誤 = '×'") Then
                B220MK.Text = "ERR"
                B231MK.Text = "ERR"
                ErrC = ErrC + 1
                ' ctrl takes the first hit in the order the blocks are written, not in code order.
                ' If only EGBC200 and EGBC203 hit, ctrl becomes B72, because the EGBC200 block
                ' comes before the EGBC203 block.
                If ctrl Is Nothing Then ctrl = B220
                B220.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B231.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC200", "GNERR", "ERRCD", "正誤 = '×'") Then
                B72MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B72
                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC201", "GNERR", "ERRCD", "正誤 = '×'") Then
                B73MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B73
                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC202", "GNERR", "ERRCD", "正誤 = '×'") Then
                B75MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B75
                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC203", "GNERR", "ERRCD", "正誤 = '×'") Then
                B152MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B152
                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' B248 is flagged by this code and also by EGBC211, and B284 by this code and EGBC217.
            ' A box hit by several codes gets the same marking each time.
            If cm.Exist(1, "EGBC206", "GNERR", "ERRCD", "正誤 = '×'") Then
                B248MK.Text = "ERR"
                B284MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B248
                B248.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B284.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' For this code ctrl takes B284, while EGBC206 above picks B248. So when both hit,
            ' ctrl stays B248.
            If cm.Exist(1, "EGBC217", "GNERR", "ERRCD", "正誤 = '×'") Then
                B250MK.Text = "ERR"
                B284MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B284
                B250.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B284.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' B250 is also flagged by EGBC217 above. Here ctrl takes B258 only if no earlier block
            ' has set it.
            If cm.Exist(1, "EGBC213", "GNERR", "ERRCD", "正誤 = '×'") Then
                B250MK.Text = "ERR"
                B258MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B258
                B258.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B250.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC205 and EGBC209 both flag B179. The first of the two that hits sets ctrl to
            ' B179.
            If cm.Exist(1, "EGBC205", "GNERR", "ERRCD", "正誤 = '×'") Then
                B179MK.Text = "ERR"
                B181MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B179
                B179.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B181.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC209", "GNERR", "ERRCD", "正誤 = '×'") Then
                B179MK.Text = "ERR"
                B200MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B179
                B179.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B200.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC204", "GNERR", "ERRCD", "正誤 = '×'") Then
                B140MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B140
                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC207", "GNERR", "ERRCD", "正誤 = '×'") Then
                B251MK.Text = "ERR"
                B287MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B251
                B251.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B287.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' Under this code B253MK and B287MK get the label, but only the B287 box is coloured.
            If cm.Exist(1, "EGBC218", "GNERR", "ERRCD", "正誤 = '×'") Then
                B253MK.Text = "ERR"
                B287MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B287
                B287.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC208", "GNERR", "ERRCD", "正誤 = '×'") Then
                B175MK.Text = "ERR"
                B186MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B175
                B175.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B186.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC211", "GNERR", "ERRCD", "正誤 = '×'") Then
                B248MK.Text = "ERR"
                B333MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B248
                B248.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B333.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC212", "GNERR", "ERRCD", "正誤 = '×'") Then
                B249MK.Text = "ERR"
                B334MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B249
                B249.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B334.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC215", "GNERR", "ERRCD", "正誤 = '×'") Then
                B123MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B123
                B123.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC216", "GNERR", "ERRCD", "正誤 = '×'") Then
                B133MK.Text = "ERR"
                ErrC = ErrC + 1
                If ctrl Is Nothing Then ctrl = B133
                B133.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This code sets the B108MK, B109MK, B111MK and B112MK labels and colours their boxes;
            ' ErrC rises by one.
            If cm.Exist(1, "EGBC214", "GNERR", "ERRCD", "正誤 = '×'") Then
                B108MK.Text = "ERR"
                B109MK.Text = "ERR"
                B111MK.Text = "ERR"
                B112MK.Text = "ERR"
                If ctrl Is Nothing Then ctrl = B108
                B108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                ' In this block ErrC is raised after the colouring rather than at the start, which
                ' does not change the final count.
                ErrC = ErrC + 1
            End If

            エラー表示.Visible = True
            エラー数.Text = CStr(ErrC)

            ' The error count shows even when ErrC is 0, and the print window below opens on every
            ' run that gets this far.
            pm.gikbn1 = 1           '一覧印刷：通常帳票
            ' pm is put into Session before Window_Open is called, so it is already stored when
            ' GPRINT.aspx?P=ERR1 is requested.
            Session("Param") = pm
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー　" & ErrC.ToString("#0") & " 件"
            ' True here means the check ran to the end, not that no errors were found. A run with
            ' ErrC = 5 still returns True.
            Data_Check = True
        Catch ex As Exception
            ' Any exception inside the Try block is shown through JMsgBox and not rethrown, so the
            ' caller sees only the False result.
            Call JMsgBox("Data_Check", ex.Message)
            ' The colours are reset again so that boxes flagged before the exception do not stay
            ' highlighted after the run fails.
            Call BkColorReset()
        Finally
            ' Close runs on both the success path and the failure path once execution has entered
            ' the Try block.
            cc.Close()
        End Try
    End Function

    '***********************************************************--
    'SQL 090818
    '***********************************************************--
    Private Function Sql_Select_Set() As String

        ' This function only builds and returns the SQL text; it opens no connection and runs no
        ' command.
        Sql_Select_Set = ""
        Dim sql As String
        ' Each column gets an alias with its table prefix (tb1_ or tb2_), so names that occur in
        ' both tables, such as UPDCHK, come back as separate columns.
        sql = "select "
        sql = sql & " tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.G0B024 as tb1_G0B024"
        sql = sql & ",tb1.G0B025 as tb1_G0B025"
        sql = sql & ",tb1.G0B028 as tb1_G0B028"
        sql = sql & ",tb1.G0B205 as tb1_G0B205"
        sql = sql & ",tb1.G0B215 as tb1_G0B215"
        sql = sql & ",tb1.G0B036 as tb1_G0B036"
        sql = sql & ",tb1.G0B037 as tb1_G0B037"
        sql = sql & ",tb1.G0B038 as tb1_G0B038"
        sql = sql & ",tb1.G0B039 as tb1_G0B039"
        sql = sql & ",tb1.G0B044 as tb1_G0B044"
        sql = sql & ",tb1.G0B071 as tb1_G0B071"
        sql = sql & ",tb1.G0B072 as tb1_G0B072"
        sql = sql & ",tb1.G0B073 as tb1_G0B073"
        sql = sql & ",tb1.G0B075 as tb1_G0B075"
        sql = sql & ",tb1.G0B152 as tb1_G0B152"
        sql = sql & ",tb1.G0B154 as tb1_G0B154"
        sql = sql & ",tb1.G0B077 as tb1_G0B077"
        sql = sql & ",tb1.G0B078 as tb1_G0B078"
        sql = sql & ",tb1.G0B079 as tb1_G0B079"
        sql = sql & ",tb1.G0B084 as tb1_G0B084"
        sql = sql & ",tb1.G0B174 as tb1_G0B174"
        sql = sql & ",tb1.G0B217 as tb1_G0B217"
        sql = sql & ",tb1.G0B090 as tb1_G0B090"
        sql = sql & ",tb1.G0B091 as tb1_G0B091"
        sql = sql & ",tb1.G0B092 as tb1_G0B092"
        sql = sql & ",tb1.G0B093 as tb1_G0B093"
        sql = sql & ",tb1.G0B094 as tb1_G0B094"
        sql = sql & ",tb1.G0B098 as tb1_G0B098"
        sql = sql & ",tb1.G0B099 as tb1_G0B099"
        sql = sql & ",tb1.G0B101 as tb1_G0B101"
        sql = sql & ",tb1.G0B097 as tb1_G0B097"
        sql = sql & ",tb1.G0B096 as tb1_G0B096"
        sql = sql & ",tb1.G0B102 as tb1_G0B102"
        sql = sql & ",tb1.G0B103 as tb1_G0B103"
        sql = sql & ",tb1.G0B104 as tb1_G0B104"
        sql = sql & ",tb1.G0B105 as tb1_G0B105"
        sql = sql & ",tb1.G0B107 as tb1_G0B107"
        sql = sql & ",tb1.G0B115 as tb1_G0B115"
        sql = sql & ",tb1.G0B116 as tb1_G0B116"
        sql = sql & ",tb1.G0B117 as tb1_G0B117"
        sql = sql & ",tb1.G0B114 as tb1_G0B114"
        sql = sql & ",tb1.G0B119 as tb1_G0B119"
        sql = sql & ",tb1.G0B120 as tb1_G0B120"
        sql = sql & ",tb1.G0B121 as tb1_G0B121"
        sql = sql & ",tb1.G0B122 as tb1_G0B122"
        sql = sql & ",tb1.G0B124 as tb1_G0B124"
        sql = sql & ",tb1.G0B125 as tb1_G0B125"
        sql = sql & ",tb1.G0B126 as tb1_G0B126"
        sql = sql & ",tb1.G0B127 as tb1_G0B127"
        sql = sql & ",tb1.G0B129 as tb1_G0B129"
        sql = sql & ",tb1.G0B130 as tb1_G0B130"
        sql = sql & ",tb1.G0B131 as tb1_G0B131"
        sql = sql & ",tb1.G0B132 as tb1_G0B132"
        sql = sql & ",tb1.G0B134 as tb1_G0B134"
        sql = sql & ",tb1.G0B135 as tb1_G0B135"
        sql = sql & ",tb1.G0B136 as tb1_G0B136"
        sql = sql & ",tb1.G0B137 as tb1_G0B137"
        sql = sql & ",tb1.G0B159 as tb1_G0B159"
        sql = sql & ",tb1.G0B160 as tb1_G0B160"
        sql = sql & ",tb1.G0B161 as tb1_G0B161"
        sql = sql & ",tb1.G0B162 as tb1_G0B162"
        sql = sql & ",tb1.G0B139 as tb1_G0B139"
        sql = sql & ",tb1.G0B140 as tb1_G0B140"
        sql = sql & ",tb1.G0B141 as tb1_G0B141"
        sql = sql & ",tb1.G0B142 as tb1_G0B142"
        sql = sql & ",tb1.GYB7_1 as tb1_GYB7_1"
        sql = sql & ",tb1.GYB7_2 as tb1_GYB7_2"
        sql = sql & ",tb1.GYB8_1 as tb1_GYB8_1"
        sql = sql & ",tb1.GYB8_2 as tb1_GYB8_2"
        sql = sql & ",tb1.GYB9_1 as tb1_GYB9_1"
        sql = sql & ",tb1.G0B175 as tb1_G0B175"
        sql = sql & ",tb1.G0B179 as tb1_G0B179"
        sql = sql & ",tb1.G0B180 as tb1_G0B180"
        sql = sql & ",tb1.G0B181 as tb1_G0B181"
        sql = sql & ",tb1.G0B186 as tb1_G0B186"
        sql = sql & ",tb1.G0B191 as tb1_G0B191"
        sql = sql & ",tb1.G0B192 as tb1_G0B192"
        sql = sql & ",tb1.G0B200 as tb1_G0B200"
        sql = sql & ",tb1.G0B201 as tb1_G0B201"
        sql = sql & ",tb1.G0B185 as tb1_G0B185"
        sql = sql & ",tb1.G0B207 as tb1_G0B207"
        sql = sql & ",tb1.G0B023 as tb1_G0B023"
        sql = sql & ",tb1.G0B190 as tb1_G0B190"
        sql = sql & ",tb1.G0B074 as tb1_G0B074"
        sql = sql & ",tb1.G0B030 as tb1_G0B030"
        sql = sql & ",tb1.G0B195 as tb1_G0B195"
        sql = sql & ",tb1.G0B080 as tb1_G0B080"
        sql = sql & ",tb1.G0B085 as tb1_G0B085"
        sql = sql & ",tb1.G0B040 as tb1_G0B040"
        sql = sql & ",tb1.G0B095 as tb1_G0B095"
        sql = sql & ",tb1.G0B041 as tb1_G0B041"
        sql = sql & ",tb1.G0B042 as tb1_G0B042"
        sql = sql & ",tb1.G0B043 as tb1_G0B043"
        sql = sql & ",tb1.G0B100 as tb1_G0B100"
        sql = sql & ",tb1.G0B106 as tb1_G0B106"
        sql = sql & ",tb1.G0B108 as tb1_G0B108"
        sql = sql & ",tb1.G0B109 as tb1_G0B109"
        sql = sql & ",tb1.G0B110 as tb1_G0B110"
        sql = sql & ",tb1.G0B111 as tb1_G0B111"
        sql = sql & ",tb1.G0B112 as tb1_G0B112"
        sql = sql & ",tb1.G0B113 as tb1_G0B113"
        sql = sql & ",tb1.G0B118 as tb1_G0B118"
        sql = sql & ",tb1.G0B123 as tb1_G0B123"
        sql = sql & ",tb1.G0B128 as tb1_G0B128"
        sql = sql & ",tb1.G0B133 as tb1_G0B133"
        sql = sql & ",tb1.G0B138 as tb1_G0B138"
        sql = sql & ",tb1.G0B163 as tb1_G0B163"
        sql = sql & ",tb1.G0B143 as tb1_G0B143"
        sql = sql & ",tb1.G0B182 as tb1_G0B182"
        sql = sql & ",tb1.RITU01 as tb1_RITU01"
        sql = sql & ",tb1.RITU02 as tb1_RITU02"
        sql = sql & ",tb1.RITU03 as tb1_RITU03"
        sql = sql & ",tb1.MSG101 as tb1_MSG101"
        sql = sql & ",tb1.MSG102 as tb1_MSG102"
        sql = sql & ",tb1.MSG103 as tb1_MSG103"
        ' From here on the columns come from GETUB02 (tb2). They can be read only for rows that
        ' also match in GETUB0, because of the inner join below.
        sql = sql & ",tb2.G0B220 as tb2_G0B220"
        sql = sql & ",tb2.G0B231 as tb2_G0B231"
        sql = sql & ",tb2.G0B236 as tb2_G0B236"
        sql = sql & ",tb2.G0B237 as tb2_G0B237"
        sql = sql & ",tb2.G0B222 as tb2_G0B222"
        sql = sql & ",tb2.G0B223 as tb2_G0B223"
        sql = sql & ",tb2.G0B224 as tb2_G0B224"
        sql = sql & ",tb2.G0B228 as tb2_G0B228"
        sql = sql & ",tb2.G0B243 as tb2_G0B243"
        sql = sql & ",tb2.G0B246 as tb2_G0B246"
        sql = sql & ",tb2.G0B248 as tb2_G0B248"
        sql = sql & ",tb2.G0B249 as tb2_G0B249"
        sql = sql & ",tb2.G0B251 as tb2_G0B251"
        sql = sql & ",tb2.G0B252 as tb2_G0B252"
        sql = sql & ",tb2.G0B259 as tb2_G0B259"
        sql = sql & ",tb2.G0B254 as tb2_G0B254"
        sql = sql & ",tb2.G0B255 as tb2_G0B255"
        sql = sql & ",tb2.G0B278 as tb2_G0B278"
        sql = sql & ",tb2.G0B279 as tb2_G0B279"
        sql = sql & ",tb2.G0B280 as tb2_G0B280"
        sql = sql & ",tb2.G0B281 as tb2_G0B281"
        sql = sql & ",tb2.G0B283 as tb2_G0B283"
        sql = sql & ",tb2.G0B284 as tb2_G0B284"
        sql = sql & ",tb2.G0B286 as tb2_G0B286"
        sql = sql & ",tb2.G0B287 as tb2_G0B287"
        sql = sql & ",tb2.G0B328 as tb2_G0B328"
        sql = sql & ",tb2.G0B331 as tb2_G0B331"
        sql = sql & ",tb2.G0B329 as tb2_G0B329"
        sql = sql & ",tb2.G0B334 as tb2_G0B334"
        sql = sql & ",tb2.G0B333 as tb2_G0B333"
        sql = sql & ",tb2.G0B235 as tb2_G0B235"
        sql = sql & ",tb2.G0B241 as tb2_G0B241"
        sql = sql & ",tb2.G0B299 as tb2_G0B299"
        sql = sql & ",tb2.G0B330 as tb2_G0B330"
        sql = sql & ",tb2.G0B332 as tb2_G0B332"
        sql = sql & ",tb2.G0B250 as tb2_G0B250"
        sql = sql & ",tb2.G0B258 as tb2_G0B258"
        sql = sql & ",tb2.G0B253 as tb2_G0B253"
        sql = sql & ",tb2.G0B316 as tb2_G0B316"
        sql = sql & ",tb2.G0B226 as tb2_G0B226"
        sql = sql & ",tb2.G0B244 as tb2_G0B244"
        sql = sql & ",tb2.G0B229 as tb2_G0B229"
        sql = sql & ",tb2.G0B256 as tb2_G0B256"
        sql = sql & ",tb2.G0B260 as tb2_G0B260"
        sql = sql & ",tb2.G0B257 as tb2_G0B257"
        sql = sql & ",tb2.G0B282 as tb2_G0B282"
        sql = sql & ",tb2.G0B285 as tb2_G0B285"
        sql = sql & ",tb2.G0B288 as tb2_G0B288"
        ' Both tables' UPDCHK values are selected side by side, as tb1_UPDCHK and tb2_UPDCHK.
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & ",tb2.UPDCHK as tb2_UPDCHK"
        sql = sql & " from GETUB0 as tb1"
        ' The inner join matches on all four key columns, so a GETUB0 row with no GETUB02 row for
        ' the same TCD, HCD, NENDO and TUKI returns nothing.
        sql = sql & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' The filter is on tb1 only, and the join makes tb2 carry the same keys. TCD and HCD go in
        ' without quotes and NENDO and TUKI in single quotes. For example, values 13 and 5 give
        ' "tb1.TCD = 13 and tb1.HCD = 5", followed by the quoted NENDO and TUKI tests.
        sql = sql & "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.NENDO = '" & CStr(gﾈﾝﾄﾞ) & "'  and  tb1.TUKI = '" & CStr(gﾈﾝｹﾞﾂ) & "'"
        ' The statement ends with a semicolon.
        sql = sql & ";"

        ' The return value is the whole statement as one string. It was set to "" at the start of
        ' the function and is assigned only here.
        Sql_Select_Set = sql

    End Function
End Class
