' Validates the screen's entries and builds the read query for its record. Data_Check copies five
' page values onto a ClsCheck instance and runs that instance's check calls in a fixed order. It
' then asks Exist about a list of codes and puts "CHK" or "ERR" into the hidden per-field MK text
' boxes, and moves focus to the first input flagged with "CHK". It finishes by storing pm in
' Session("Param") and opening the error print page. Sql_Select_Set builds a SELECT on JISY093,
' keyed by the same page values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ that Data_Check passes to
' cls.
Imports System.Web.UI.WebControls

Partial Public Class J07043画
    Inherits System.Web.UI.Page


    '''Check----------------------------------------------------------------------------------
    Private Function Data_Check() As Boolean

        ' The result starts as False and becomes True only on the last line of the Try block, so
        ' any exception caught below leaves the method returning False.
        Data_Check = False

        ' One cls instance serves the whole method: every Exist query below goes through it, and
        ' the Finally block closes it however the Try block ends.
        Dim cls As New ClsCheck

        ' Open and the five property copies run before the Try block. An exception from them skips
        ' both the Catch and the Finally, so it goes up to the caller without the JMsgBox call and
        ' without cls.Close.
        cls.Open()

        ' The page values must be on cls before J07043CHK and HJERR作 run below. gﾈﾝｹﾞﾂ and gdiv
        ' are used only here, while the other three also feed Sql_Select_Set's where clause.
        cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cls.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cls.gdiv = gdiv

        ' Holds the first input that a focus-setting '△' block matches; it stays Nothing when no
        ' such block matches, and the Focus call near the end is then skipped.
        Dim wTextFocus As TextBox = Nothing

        Try
            '非表示チェック項目クリア
            J0001MK.Text = ""
            ' Every MK box that a later block can set is reset here first. A mark from an earlier
            ' postback therefore survives only if its condition matches again on this pass, and a
            ' box that no block matches is left as "".
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0025MK.Text = ""
            J0026MK.Text = ""
            J0027MK.Text = ""
            J0028MK.Text = ""
            J0029MK.Text = ""
            J0031MK.Text = ""
            J0032MK.Text = ""
            J0033MK.Text = ""
            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0045MK.Text = ""
            J0046MK.Text = ""
            J0047MK.Text = ""
            J0048MK.Text = ""
            J0049MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0071MK.Text = ""
            J0072MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0092MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""
            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""
            wTextFocus = Nothing

            'エラー制御テーブルクリア
            cls.HJERR削()
            cls.HJERRW削()

            ' The two clearing calls run before J07043CHK(0) and HJERR作(80), and all four finish
            ' before the first Exist query below reads the HJERR table through its ERRCD column;
            ' keep this order when adding steps.
            cls.J07043CHK(0)

            cls.HJERR作(80)


            'エラーチェック
            '[ EJ74325 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74325", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Each block passes 1, one error code, the table "HJERR", the column "ERRCD" and a
                ' filter on 正誤, and acts only when Exist returns True. In this first group of ten
                ' blocks a match writes "CHK" to the matching MK box and offers the input as the
                ' focus target.
                J0011MK.Text = "CHK"
                ' Focus is taken only while wTextFocus is still Nothing, so the first matching
                ' block in source order wins. If EJ74325 and EJ74327 both match, J0011 gets focus
                ' and J0031 does not; reordering these blocks changes which input gets focus.
                If wTextFocus Is Nothing Then wTextFocus = J0011
            End If

            '[ EJ74327 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74327", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0031
            End If

            '[ EJ74329 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74329", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0051
            End If

            '[ EJ74344 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74344", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0071
            End If

            '[ EJ74346 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74346", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0091
            End If

            '[ EJ74348 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74348", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0111
            End If

            '[ EJ74355 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74355", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0131
            End If

            '[ EJ74356 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74356", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0141
            End If

            '[ EJ74357 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74357", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0161
            End If

            '[ EJ74358 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74358", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0171
            End If

            '[ EJ74320 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74320", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' From here through EJ74347 a match writes "CHK" but never touches wTextFocus, so
                ' these codes mark a box without moving the cursor even when nothing else matched.
                J0013MK.Text = "CHK"
            End If

            '[ EJ74321 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74321", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If

            '[ EJ74322 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74322", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If

            '[ EJ74323 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74323", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If

            '[ EJ74324 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74324", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If

            '[ EJ74326 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74326", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0021MK can be written by three blocks: "CHK" here, "CHK" again from EJ74368,
                ' and "ERR" from EJ74302. The last write wins, so the box ends as "ERR" whenever
                ' EJ74302 matches.
                J0021MK.Text = "CHK"
            End If

            '[ EJ74328 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74328", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If

            '[ EJ74351 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74351", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If

            '[ EJ74352 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74352", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If

            '[ EJ74353 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74353", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If

            '[ EJ74354 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74354", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If

            '[ EJ74345 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74345", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If

            '[ EJ74347 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74347", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            '[ EJ74367 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74367", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' This group marks two boxes per code. Setting J0011MK to "CHK" again after
                ' EJ74325 already did so changes nothing. J0012 gets focus only when no earlier
                ' block set it: with EJ74325 and EJ74367 both matching, focus stays on J0011.
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0012
            End If

            '[ EJ74368 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74368", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ74368 and EJ74370 mark their pairs without offering focus, unlike the other
                ' pairs in this group.
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If

            '[ EJ74369 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74369", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0031MK may already be "CHK" from EJ74327, and in that case J0031 also holds
                ' focus, so J0032 is chosen only when none of the earlier focus-setting blocks
                ' matched.
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0032
            End If

            '[ EJ74370 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74370", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If

            '[ EJ74371 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74371", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0052
            End If

            '[ EJ74377 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74377", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0132
            End If

            '[ EJ74378 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74378", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0142
            End If

            '[ EJ74379 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74379", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0162
            End If

            '[ EJ74380 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「△」の時
            If cls.Exist(1, "EJ74380", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If wTextFocus Is Nothing Then wTextFocus = J0172
            End If

            '[ EJ74301 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74301", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' The '×' blocks run after every '△' block and write "ERR". On a box both groups
                ' touch, the "ERR" replaces the "CHK": EJ74326 then EJ74302 leaves J0021MK as
                ' "ERR". None of these blocks sets focus.
                J0001MK.Text = "ERR"
            End If

            '[ EJ74302 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74302", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If

            '[ EJ74303 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74303", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0022MK may hold "CHK" from EJ74368; a match here changes it to "ERR".
                J0022MK.Text = "ERR"
            End If

            '[ EJ74304 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74304", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0023MK may hold "CHK" from EJ74321; a match here changes it to "ERR".
                J0023MK.Text = "ERR"
            End If

            '[ EJ74306 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74306", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If

            '[ EJ74307 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74307", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If

            '[ EJ74308 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74308", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If

            '[ EJ74309 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74309", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If

            '[ EJ74310 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74310", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If

            '[ EJ74311 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74311", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0041MK may be "CHK" from EJ74328 or EJ74370; a match on EJ74311 makes it "ERR".
                J0041MK.Text = "ERR"
            End If

            '[ EJ74312 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74312", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0042MK may hold "CHK" from EJ74370; this match turns it into "ERR".
                J0042MK.Text = "ERR"
            End If

            '[ EJ74313 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74313", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0043MK may hold "CHK" from EJ74323; this match turns it into "ERR".
                J0043MK.Text = "ERR"
            End If

            '[ EJ74315 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74315", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If

            '[ EJ74316 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74316", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If

            '[ EJ74317 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74317", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If

            '[ EJ74318 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74318", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If

            '[ EJ74319 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74319", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            '[ EJ74330 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74330", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0081MK may hold "CHK" from EJ74345, which ran earlier; a match on EJ74330
                ' replaces it with "ERR".
                J0081MK.Text = "ERR"
            End If

            '[ EJ74331 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74331", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If

            '[ EJ74332 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74332", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If

            '[ EJ74333 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74333", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If

            '[ EJ74334 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74334", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If

            '[ EJ74335 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74335", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If

            '[ EJ74336 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74336", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            '[ EJ74337 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74337", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0101MK may hold "CHK" from EJ74347; a match on EJ74337 replaces it with "ERR".
                J0101MK.Text = "ERR"
            End If

            '[ EJ74338 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74338", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If

            '[ EJ74339 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74339", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If

            '[ EJ74340 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74340", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If

            '[ EJ74341 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74341", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If

            '[ EJ74342 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74342", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If

            '[ EJ74343 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74343", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            '[ EJ74349 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74349", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0191MK and J0192MK are set only by these last two blocks, so they can hold
                ' "ERR" or "" but never "CHK".
                J0191MK.Text = "ERR"
            End If

            '[ EJ74350 ] 若しくは、 [単体個別ﾌﾟﾛｸﾞﾗﾑ] が「×」の時
            If cls.Exist(1, "EJ74350", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus moves only when a focus-setting '△' block matched. A pass that finds only '×'
            ' codes, or only '△' codes without a focus target, leaves focus where it was.
            If Not (wTextFocus Is Nothing) Then
                wTextFocus.Focus()
            End If

            'error_work
            pm.gikbn1 = 2

            ' pm gets gikbn1 = 2 on the line above and is written to Session("Param") before
            ' Window_Open runs, so the session already holds that value when the print window's
            ' address is issued.
            Session("Param") = pm
            ' This call runs on every pass that reaches it, whether or not any MK box was marked.
            ' It sits inside the Try block, so an exception here is reported through JMsgBox and
            ' the method returns False.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True means that every step ran without an exception, not that no codes matched. A
            ' caller must read the MK boxes to learn what was flagged.
            Data_Check = True

        Catch ex As System.Exception
            ' Any exception from the clearing calls, J07043CHK, HJERR作, an Exist query, Focus or
            ' Window_Open ends the checks at that point. The MK marks already written stay as they
            ' are, the later blocks are skipped, and the method returns False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs after either the success path or the Catch, so the instance opened before
            ' the Try is released whenever the Try block was entered.
            cls.Close()
        End Try

    End Function

    'SQL文　作成 
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        ' The query is built by repeated appending onto the function's own result variable. Every
        ' column gets an alias of the form tb1_<column>, so a reader of the result finds a value
        ' under the table prefix plus the column name, for example tb1_J0011.
        Sql_Select_Set = "select "

        ' The three key columns come first, and they are the same three that the where clause
        ' filters on.
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        ' The J-columns are listed in the order written here, not in numeric order. A consumer
        ' that reads by position rather than by alias depends on this exact order, so insert new
        ' columns with care.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"
        ' From here the list moves to a second run of columns, beginning with J0001. It holds the
        ' columns that the first run left out, such as J0013, J0018 and J0019.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected last, after every J-column.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        ' JISY093 is aliased tb1, which every column reference and alias above relies on; changing
        ' the alias means changing every line of the column list.
        Sql_Select_Set = Sql_Select_Set & " from JISY093 as tb1"
        ' Only NENDO is quoted: CStr turns gﾈﾝﾄﾞ into text and each ' is doubled, so a value ab'c
        ' becomes 'ab''c'. TCD and HCD are spliced in unquoted through ToString. The final range
        ' test means a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 350 produces "tb1.HCD = 350 and tb1.HCD between 001 and
        ' 299", which can match no row. A value from 1 to 299 leaves the equality test alone to
        ' decide.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " & " and " & _
                                               " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & _
                                               " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & _
                                               " tb1.HCD between 001 and 299"
        ' The statement ends with a semicolon after the where clause, and nothing further is
        ' appended before the string is returned.
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

End Class
