' Validates the entries on this page against stored error rules and builds the SELECT text that
' loads the page's row. Data_Check first clears every marker label. It then has a ClsCheck
' instance rebuild its error records for the current page keys and asks it about one error code at
' a time. Each hit writes "CHK" or "ERR" into one or more marker labels and may pick the textbox
' to focus. It ends by opening the error print page. The page-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ feed both the checker and the WHERE clause of Sql_Select_Set, so both work on
' the same record.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsCom
Imports TALBETRA.ClsComFriend
Imports TALBETRA.ClsComDB

Partial Public Class J08031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns False only when an exception is caught, because Exit Function in the Catch skips the
    ''' final assignment. Otherwise it returns True whether or not any marker was set, so callers
    ''' cannot learn from the result alone that errors were found; they have to rely on the marker
    ''' labels and the printed report.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim cl As New ClsCheck
        ' Open and the key copies below run before the Try, so an exception from them is not
        ' passed to the JMsgBox handler, and the Close in Finally is not reached for it.
        cl.Open()
        ' The checker gets the same five page-level values the page holds, so its rule run and
        ' every later Exist lookup apply to this year, month, code pair and gdiv. Three of these
        ' values also form the filter in Sql_Select_Set.
        cl.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cl.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cl.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cl.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cl.gdiv = gdiv
        ' Holds the first textbox that a flagged check chooses for focus. Each check assigns it
        ' only while it is still Nothing, so the order of the blocks below decides which control
        ' wins. It stays Nothing when no focus-setting check fires.
        Dim ctrl As TextBox = Nothing

        '----------------------------------
        '　エラークリア処理　
        '----------------------------------
        Try
            ' Every marker label that any check below can set is blanked first. Without this, a
            ' CHK or ERR from an earlier postback would still show after the entry was corrected,
            ' because the checks only ever write markers and never clear them.
            J0001MK.Text = "" : J0011MK.Text = "" : J0012MK.Text = "" : J0013MK.Text = ""
            J0017MK.Text = ""
            J0021MK.Text = "" : J0022MK.Text = "" : J0023MK.Text = ""
            J0025MK.Text = "" : J0026MK.Text = "" : J0027MK.Text = "" : J0028MK.Text = "" : J0029MK.Text = ""
            J0031MK.Text = "" : J0032MK.Text = "" : J0033MK.Text = "" : J0037MK.Text = ""
            J0041MK.Text = "" : J0042MK.Text = "" : J0043MK.Text = ""
            J0045MK.Text = "" : J0046MK.Text = "" : J0047MK.Text = "" : J0048MK.Text = "" : J0049MK.Text = ""
            J0051MK.Text = "" : J0052MK.Text = "" : J0053MK.Text = "" : J0057MK.Text = ""
            J0071MK.Text = "" : J0072MK.Text = "" : J0073MK.Text = ""
            J0081MK.Text = "" : J0082MK.Text = "" : J0083MK.Text = ""
            J0085MK.Text = "" : J0086MK.Text = "" : J0088MK.Text = "" : J0089MK.Text = ""
            J0091MK.Text = "" : J0092MK.Text = "" : J0093MK.Text = ""
            J0101MK.Text = "" : J0102MK.Text = "" : J0103MK.Text = ""
            J0105MK.Text = "" : J0106MK.Text = "" : J0108MK.Text = "" : J0109MK.Text = ""
            J0111MK.Text = "" : J0112MK.Text = "" : J0113MK.Text = ""
            J0131MK.Text = "" : J0132MK.Text = "" : J0133MK.Text = "" : J0137MK.Text = ""
            J0141MK.Text = "" : J0142MK.Text = "" : J0143MK.Text = "" : J0147MK.Text = ""
            J0161MK.Text = "" : J0162MK.Text = "" : J0163MK.Text = "" : J0167MK.Text = ""
            J0171MK.Text = "" : J0172MK.Text = "" : J0173MK.Text = "" : J0177MK.Text = ""
            J0191MK.Text = "" : J0192MK.Text = ""
            ctrl = Nothing

            '----------------------------------
            '　エラーワーク削除・作成　
            '----------------------------------
            cl.HJERR削()
            ' Both error stores are emptied before the rule run. Lookups below then see only
            ' results produced for the current keys in this call.
            cl.HJERRW削()

            'チェック・マスタエラー情報の取得
            cl.J08031CHK(0)
            ' The checks run before any Exist call, and their results are written before it.
            ' Moving an Exist block above these two calls would make it read the state left after
            ' the deletions instead of this run's results.
            cl.HJERR作(65)

            '**********************************************************************
            '　エラーチェック：８３　チェック種別=1　（単項目チェック）　帳票単位　
            '**********************************************************************

            '----------------------------------
            '　項目位置：1　仕事量等　
            '----------------------------------
            '[EJ83125]幼児数（実員）Ｅ249：空白チェック　エラー内容：内容が入力されていません。　エラーコード＝001　
            If cl.Exist(1, "EJ83125", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' In this section each code is looked up with the condition 正誤 = '△' and shown as
                ' "CHK". For example, if both EJ83125 and EJ83127 are present, J0011MK and J0031MK
                ' both read "CHK", but focus goes to J0011 because its block runs first.
                J0011MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0011
                End If
            End If
            '[EJ83127]法人保育所等の需要費監査額 Ｉ249：空白チェック　エラー内容：内容が入力されていません。　エラーコード＝002　
            If cl.Exist(1, "EJ83127", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0031
                End If
            End If
            '[EJ83129]法人本部の需要費認定値 Ｍ249：空白チェック　エラー内容：内容が入力されていません。　エラーコード＝003　
            If cl.Exist(1, "EJ83129", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0051
                End If
            End If
            '[EJ83144]１段階チェック　幼児数（実員）　Ｆ２４９：=IF（E249=0. ”＊”）　エラー内容：１段階チェック＊　エラーコード＝018　
            If cl.Exist(1, "EJ83144", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0071
                End If
            End If
            '[EJ83146]１段階チェック　法人保育所等の需要費監査額　Ｊ２４９：=IF（I249=0． ”＊”）　エラー内容：１段階チェック＊　エラーコード＝019　
            If cl.Exist(1, "EJ83146", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0091
                End If
            End If
            '[EJ83148]１段階チェック　法人本部の需要費認定値　Ｎ２４９：=IF（M250=0． ”＊”）　エラー内容：１段階チェック＊　エラーコード＝020　
            If cl.Exist(1, "EJ83148", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0111
                End If
            End If
            '[EJ83155]２段階チェック　幼児数（実員）　Ｆ２４９：=IF（F249=0． ”＊”）　エラー内容：２段階チェック＊　エラーコード＝025　
            If cl.Exist(1, "EJ83155", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0131
                End If
            End If
            '[EJ83156]２段階チェック　法人保育所等の需要費監査額　Ｊ２４９：=IF（J249=0． ”＊”）　エラー内容：２段階チェック＊　エラーコード＝026　
            If cl.Exist(1, "EJ83156", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0141
                End If
            End If
            '[EJ83157]２段階チェック　法人本部の需要費認定値　Ｎ２４９：=IF（N249=0． ”＊”）　エラー内容：２段階チェック＊　エラーコード＝027　
            If cl.Exist(1, "EJ83157", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0161
                End If
            End If
            '[EJ83158]２段階チェック　−・・・（４段目）　需要費計　Ｏ２４９：=IF（O249=0． ”＊”）　エラー内容：２段階チェック＊　エラーコード＝028　
            If cl.Exist(1, "EJ83158", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If ctrl Is Nothing Then
                    ctrl = J0171
                End If
            End If

            'Ｅ２５１：
            '[EJ83120]幼児数（実員）Ｅ２４９：= Ｅ２５１ 空白チェック　エラー内容：内容が入力されていません。　エラーコード＝004　
            If cl.Exist(1, "EJ83120", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' This block and the ones that follow up to EJ83147 write a marker but leave ctrl
                ' alone. Their hits never move the focus, even when no other check has chosen a
                ' control.
                J0013MK.Text = "CHK"
            End If
            'Ｉ２５１：
            '[EJ83121]法人保育所等の需要費監査額Ｉ２４９：= Ｉ２５１ 空白チェック　エラー内容：内容が入力されていません。　エラーコード＝005　
            If cl.Exist(1, "EJ83121", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            'Ｍ２５１：
            '[EJ83122]法人本部の需要費認定値　Ｍ２５０：= Ｍ２５１ 空白チェック　エラー内容：内容が入力されていません。　エラーコード＝006　
            If cl.Exist(1, "EJ83122", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            'Ｏ２５１：
            '[EJ83123]−・・・（４段目）　需要費計Ｏ２５０：= Ｏ２５１ 空白チェック　エラー内容：内容が入力されていません。　エラーコード＝007　
            If cl.Exist(1, "EJ83123", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            '□法人本部 需要費認定値'[EJ83124]定員個別入力情報　Ｍ２５１：= Ｍ２５１若しくはＮ２５１若しくはＯ２５１が入力されている かつ Ｍ２５０の額 ＞ Ｎ２５１の額　空白チェック　エラー内容：内容が入力されていません。　エラーコード＝008　
            If cl.Exist(1, "EJ83124", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            '□幼児数（実員）'[EJ83126]定員個別入力情報　Ｆ２４９：= Ｆ２５１若しくはＧ２５１にチェック時に数字以外の文字が入力されている　エラー内容：数字情報が入
            If cl.Exist(1, "EJ83126", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0021MK can be "CHK" here, and EJ83164 can set it to "CHK" again. Later, EJ83102
                ' overwrites it with "ERR", so when both codes are present the label ends as
                ' "ERR".
                J0021MK.Text = "CHK"
            End If
            '□法人本部 需要費認定値'[EJ83128]定員個別入力情報　Ｋ２４９：= Ｋ２５１若しくはＬ２５１にチェック時に数字以外の文字が入力されている　エラー内容：数字情報が入力されていません。　エラーコード＝010　
            If cl.Exist(1, "EJ83128", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Same pattern as J0021MK: EJ83111, checked near the end, replaces this "CHK" with
                ' "ERR" when both codes are present.
                J0041MK.Text = "CHK"
            End If
            '[EJ83151]２段目チェック　法人保育所等の需要費監査額　J２４９：＝J２５１　エラー内容：２段目チェック　エラーコード＝024　
            If cl.Exist(1, "EJ83151", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            '[EJ83152]２段目チェック　法人本部の需要費認定値　N２４９：＝N２５１　エラー内容：２段目チェック　エラーコード＝025　
            If cl.Exist(1, "EJ83152", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            '[EJ83153]２段目チェック　−・・・（４段目）　需要費計　Ｏ２４９：＝Ｏ２５１　エラー内容：２段目チェック　エラーコード＝026　
            If cl.Exist(1, "EJ83153", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            '[EJ83154]２段目チェック　−・・・（５段目）　各段計　Ｐ２４９：＝Ｐ２５１　エラー内容：２段目チェック　エラーコード＝027　
            If cl.Exist(1, "EJ83154", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            '[EJ83145]１段階チェック　法人保育所等の需要費監査額　Ｊ２５１：=IF（J250=0． ”＊”）　エラー内容：１段階チェック＊　エラーコード＝011　
            If cl.Exist(1, "EJ83145", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ83130, checked later with the '×' condition, overwrites this "CHK" with "ERR"
                ' if it is present too.
                J0081MK.Text = "CHK"
            End If
            '[EJ83147]１段階チェック　−・・・（４段目）　需要費計　O２５１：=IF（O250=0． ”＊”）　エラー内容：１段階チェック＊　エラーコード＝013　
            If cl.Exist(1, "EJ83147", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ83137, checked later, can turn this "CHK" into "ERR". The later write always
                ' wins.
                J0101MK.Text = "CHK"
            End If

            '**********************************************************************
            '　エラーチェック：８３　チェック種別=3　（項目毎チェック）　帳票単位　
            '**********************************************************************

            '----------------------------------
            '　項目位置：1　仕事量等　
            '----------------------------------
            '[EJ83101]対象年度END Ｅ６：項目毎チェック　エラー内容：＊　エラーコード＝9999　
            If cl.Exist(1, "EJ83101", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' In this section the condition changes to 正誤 = '×' and hits are shown as "ERR"
                ' instead of "CHK". This first block marks J0001MK only and does not pick a focus
                ' target.
                J0001MK.Text = "ERR"
            End If
            'Ｅ２５０：
            '[EJ83159]Ｅ列2039行以降の最下段マスター   幼児数（実員） Ｊ２４９＝Ｊ２５０　項目毎チェック　エラー内容：２列目が空白です　エラーコード＝211
            If cl.Exist(1, "EJ83159", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' One error code flags a whole group of labels at once: seven markers across the
                ' row. Focus goes to J0012 only when no earlier check has already set ctrl.
                J0012MK.Text = "ERR" : J0022MK.Text = "ERR" : J0032MK.Text = "ERR" : J0042MK.Text = "ERR" : J0052MK.Text = "ERR"
                J0162MK.Text = "ERR" : J0172MK.Text = "ERR"

                If ctrl Is Nothing Then
                    ctrl = J0012
                End If
            End If
            'Ｌ２５０：
            '[EJ83160]Ｅ列2039行以降の最下段マスター   幼児数（実員） R２５１＝R２５２　項目毎チェック　エラー内容：２列目が空白です　
            If cl.Exist(1, "EJ83160", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' As with EJ83159, this single code marks nine labels. The J0017 textbox becomes
                ' the focus target if none was chosen before.
                J0017MK.Text = "ERR" : J0027MK.Text = "ERR" : J0037MK.Text = "ERR" : J0047MK.Text = "ERR" : J0057MK.Text = "ERR"
                J0137MK.Text = "ERR" : J0147MK.Text = "ERR" : J0167MK.Text = "ERR" : J0177MK.Text = "ERR"


                If ctrl Is Nothing Then
                    ctrl = J0017
                End If
            End If
            'Ｃ・Ｄ列２行
            '[EJ83161]２行目項目　Ｆ２４９＝Ｆ２５１　項目毎チェック　エラー内容：２行目が空白です　
            If cl.Exist(1, "EJ83161", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Five markers are set for this code. J0072 becomes the focus target only if ctrl
                ' is still Nothing.
                J0072MK.Text = "ERR" : J0082MK.Text = "ERR" : J0092MK.Text = "ERR" : J0102MK.Text = "ERR" : J0112MK.Text = "ERR"

                If ctrl Is Nothing Then
                    ctrl = J0072
                End If
            End If
            'Ｃ・Ｄ列２行
            '[EJ83162]２行目項目　Ｆ２５０＝Ｆ２５１　項目毎チェック　エラー内容：２行目が空白です　
            If cl.Exist(1, "EJ83162", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Two markers are set. These are the same labels that EJ83168 and EJ83169 later
                ' fill only when blank, so this "ERR" survives them.
                J0132MK.Text = "ERR" : J0142MK.Text = "ERR"

                If ctrl Is Nothing Then
                    ctrl = J0132
                End If
            End If

            '**********************************************************************
            '　エラーチェック：８３　チェック種別=5　（項目間整合性チェック）　帳票単位　
            '**********************************************************************

            '----------------------------------
            '　項目位置：1　仕事量等　
            '----------------------------------
            'Ｅ２５０：
            '[EJ83163]最下段 幼児数（実員） E２４９：=next(""△""）　項目間整合性チェック　エラー内容：複数行指定が空白です　エラーコード＝029　
            If cl.Exist(1, "EJ83163", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The second label is written only while blank, so an "ERR" set above survives.
                ' For example, if EJ83159 and EJ83163 are both present, J0012MK stays "ERR" while
                ' J0011MK becomes "CHK". An unconditional write here would downgrade the error to
                ' "CHK".
                J0011MK.Text = "CHK" : If J0012MK.Text = "" Then J0012MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0012
                End If
            End If
            'Ｉ２５０：
            '[EJ83164]最下段 法人保育所等の需要費監査額 J２４９：=next(）　項目間整合性チェック　エラー内容：複数行指定が空白です　エラーコード＝030　
            If cl.Exist(1, "EJ83164", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' No focus change for this code. EJ83102 and EJ83103, checked later, can still
                ' overwrite J0021MK and J0022MK with "ERR".
                J0021MK.Text = "CHK" : If J0022MK.Text = "" Then J0022MK.Text = "CHK"
            End If
            'Ｍ２５０：
            '[EJ83165]最下段 法人本部の需要費認定値 M２４９：=next(）　項目間整合性チェック　エラー内容：複数行指定が空白です　エラーコード＝031　
            If cl.Exist(1, "EJ83165", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The blank guard keeps an "ERR" that EJ83159 may have put on J0032MK. Focus goes
                ' to J0032 only if nothing earlier claimed it.
                J0031MK.Text = "CHK" : If J0032MK.Text = "" Then J0032MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0032
                End If
            End If
            'Ｏ２５０：
            '[EJ83166]最下段 −・・・（４段目）　需要費計 O２４９：=next(）　項目間整合性チェック　エラー内容：複数行指定が空白です　エラーコード＝032　
            If cl.Exist(1, "EJ83166", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Another blank guard. EJ83111 and EJ83112, checked later, can still turn these
                ' two labels into "ERR", and this block leaves ctrl unchanged.
                J0041MK.Text = "CHK" : If J0042MK.Text = "" Then J0042MK.Text = "CHK"
            End If
            'Ｋ２５０：
            '[EJ83167]最下段 法人本部の需要費認定値 K２４９：=next(）　項目間整合性チェック　エラー内容：複数行指定が空白です　エラーコード＝033　
            If cl.Exist(1, "EJ83167", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The guard keeps an "ERR" from EJ83159 on J0052MK. Focus falls to J0052 only if
                ' still unset.
                J0051MK.Text = "CHK" : If J0052MK.Text = "" Then J0052MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0052
                End If
            End If
            'P２５0：
            '[EJ83168]最下段 各段計 p２４９：= p２５0 項目間整合性チェック　エラー内容：複数行指定が空白です　エラーコード＝034　
            If cl.Exist(1, "EJ83168", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The guard preserves an "ERR" that EJ83162 may have put on J0132MK. J0131MK is
                ' overwritten unconditionally, but it only ever holds "CHK".
                J0131MK.Text = "CHK" : If J0132MK.Text = "" Then J0132MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0132
                End If
            End If
            '[EJ83169]
            If cl.Exist(1, "EJ83169", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The guard preserves an "ERR" from EJ83162 on J0142MK, while J0141MK receives
                ' "CHK" directly.
                J0141MK.Text = "CHK" : If J0142MK.Text = "" Then J0142MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0142
                End If
            End If
            '[EJ83170]
            If cl.Exist(1, "EJ83170", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The guard keeps an "ERR" that EJ83159 may have set on J0162MK.
                J0161MK.Text = "CHK" : If J0162MK.Text = "" Then J0162MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0162
                End If
            End If
            '[EJ83171]
            If cl.Exist(1, "EJ83171", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The guard keeps an "ERR" that EJ83159 may have set on J0172MK.
                J0171MK.Text = "CHK" : If J0172MK.Text = "" Then J0172MK.Text = "CHK"

                If ctrl Is Nothing Then
                    ctrl = J0172
                End If
            End If

            '[EJ83102]～[EJ83150]
            If cl.Exist(1, "EJ83102", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' This run of single-label '×' checks comes after all '△' checks, so on any label
                ' shared with an earlier block "ERR" overwrites "CHK". None of these blocks
                ' touches ctrl, so these errors never take the focus.
                J0021MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83103", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83104", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83106", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83107", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83108", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83109", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83110", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83115", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83116", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83117", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83118", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83119", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83130", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83131", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83132", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83133", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83134", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83135", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83136", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83137", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83138", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83139", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83140", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83141", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83142", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83143", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83149", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0191MK and J0192MK are written only by these last two checks, so their state
                ' depends on nothing above.
                J0191MK.Text = "ERR"
            End If
            If cl.Exist(1, "EJ83150", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            If ctrl IsNot Nothing Then
                ' Focus is applied once, after every lookup, so it lands on the first control
                ' chosen in block order rather than the last. If no focus-setting check fired,
                ' focus is left as it was.
                ctrl.Focus()
            End If

            '----------------------------------
            '　警告処理　
            '----------------------------------

            'ｴﾗｰ処理
            pm.gikbn1 = 2    'ｴﾗｰﾚﾎﾟｰﾄ
            ' The flag is set on pm before pm is placed in session under "Param", so the stored
            ' object carries the value 2 when the print window is opened.
            Session("Param") = pm
            ' The error print page is opened on every run that gets this far, including runs where
            ' no marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

        Catch ex As Exception
            ' The exception text is shown under the name Data_Check. Exit Function leaves the
            ' result at its initial False, and the Finally below still runs first.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Runs on both the success path and the exception path, so the checker is closed
            ' whenever the Try was entered.
            cl.Close()
        End Try

        ' Reached only when the Try completes without an exception. This is the single place where
        ' the result becomes True.
        Data_Check = True
    End Function

    ''' <summary>
    ''' Builds and returns one SELECT statement as text. It reads the key columns, the entry columns
    ''' and UPDCHK from JISY0913 for the current year and code pair. Nothing is executed here; the
    ''' caller receives only the string.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The result stays empty only if the method is left before the final assignment; the
        ' normal path always returns the full statement.
        Sql_Select_Set = ""
        Dim SqlStr As String = ""

        '自画面テーブル

        SqlStr = "select "

        '１行目 ----------------------------------------------
        SqlStr += " tb1.NENDO as tb1_NENDO"
        ' Every column is aliased with a tb1_ prefix, so result columns are named like tb1_J0012
        ' rather than J0012. Renaming an alias changes the name any reader of the result must use.
        SqlStr += ",tb1.TCD as tb1_TCD"
        SqlStr += ",tb1.HCD as tb1_HCD"

        '１行目　仕事量　 1行目 ############################
        '幼児数（実員）
        SqlStr += ",tb1.J0011 as tb1_J0011"
        '（認定値）
        SqlStr += ",tb1.J0012 as tb1_J0012"
        SqlStr += ",tb1.J0015 as tb1_J0015"
        SqlStr += ",tb1.J0016 as tb1_J0016"
        SqlStr += ",tb1.J0017 as tb1_J0017"
        '法人保育所等の需要費監査額
        SqlStr += ",tb1.J0031 as tb1_J0031"
        '（認定値）
        SqlStr += ",tb1.J0032 as tb1_J0032"
        SqlStr += ",tb1.J0035 as tb1_J0035"
        SqlStr += ",tb1.J0036 as tb1_J0036"
        SqlStr += ",tb1.J0037 as tb1_J0037"
        '法人本部の需要費認定値
        SqlStr += ",tb1.J0051 as tb1_J0051"
        '（認定値）
        SqlStr += ",tb1.J0052 as tb1_J0052"
        SqlStr += ",tb1.J0055 as tb1_J0055"
        SqlStr += ",tb1.J0056 as tb1_J0056"
        SqlStr += ",tb1.J0057 as tb1_J0057"
        '１段階チェック　幼児数（実員）
        SqlStr += ",tb1.J0071 as tb1_J0071"
        '（認定値）
        SqlStr += ",tb1.J0072 as tb1_J0072"
        SqlStr += ",tb1.J0075 as tb1_J0075"
        SqlStr += ",tb1.J0076 as tb1_J0076"
        '１段階チェック　法人保育所等の需要費監査額　Ｊ２４９
        SqlStr += ",tb1.J0091 as tb1_J0091"
        '（認定値）
        SqlStr += ",tb1.J0092 as tb1_J0092"
        SqlStr += ",tb1.J0095 as tb1_J0095"
        SqlStr += ",tb1.J0096 as tb1_J0096"
        '１段階チェック　法人本部の需要費認定値　Ｎ２４９
        SqlStr += ",tb1.J0111 as tb1_J0111"
        '（認定値）
        SqlStr += ",tb1.J0112 as tb1_J0112"
        SqlStr += ",tb1.J0115 as tb1_J0115"
        SqlStr += ",tb1.J0116 as tb1_J0116"
        '２段階チェック　幼児数（実員）
        SqlStr += ",tb1.J0131 as tb1_J0131"
        '（認定値）
        SqlStr += ",tb1.J0132 as tb1_J0132"
        SqlStr += ",tb1.J0135 as tb1_J0135"
        SqlStr += ",tb1.J0136 as tb1_J0136"
        SqlStr += ",tb1.J0137 as tb1_J0137"
        '２段階チェック　法人保育所等の需要費監査額　Ｊ２４９
        SqlStr += ",tb1.J0141 as tb1_J0141"
        '（認定値）
        SqlStr += ",tb1.J0142 as tb1_J0142"
        SqlStr += ",tb1.J0145 as tb1_J0145"
        SqlStr += ",tb1.J0146 as tb1_J0146"
        SqlStr += ",tb1.J0147 as tb1_J0147"
        '２段階チェック　法人本部の需要費認定値　Ｎ２４９
        SqlStr += ",tb1.J0161 as tb1_J0161"
        '（認定値）
        SqlStr += ",tb1.J0162 as tb1_J0162"
        SqlStr += ",tb1.J0165 as tb1_J0165"
        SqlStr += ",tb1.J0166 as tb1_J0166"
        SqlStr += ",tb1.J0167 as tb1_J0167"
        '　−・・・（４段目）　需要費計　
        SqlStr += ",tb1.J0171 as tb1_J0171"
        '（認定値）
        SqlStr += ",tb1.J0172 as tb1_J0172"
        SqlStr += ",tb1.J0175 as tb1_J0175"
        SqlStr += ",tb1.J0176 as tb1_J0176"
        SqlStr += ",tb1.J0177 as tb1_J0177"

        '　条件付き書式2行目 ############################
        '幼児数（実員）
        SqlStr += ",tb1.J0001 as tb1_J0001"
        '（認定値）
        SqlStr += ",tb1.J0013 as tb1_J0013"
        SqlStr += ",tb1.J0018 as tb1_J0018"
        SqlStr += ",tb1.J0019 as tb1_J0019"
        '法人保育所等の需要費監査額
        SqlStr += ",tb1.J0021 as tb1_J0021"
        SqlStr += ",tb1.J0022 as tb1_J0022"
        '（認定値）
        SqlStr += ",tb1.J0023 as tb1_J0023"
        SqlStr += ",tb1.J0025 as tb1_J0025"
        SqlStr += ",tb1.J0026 as tb1_J0026"
        SqlStr += ",tb1.J0027 as tb1_J0027"
        SqlStr += ",tb1.J0028 as tb1_J0028"
        SqlStr += ",tb1.J0029 as tb1_J0029"
        '法人本部の需要費認定値
        SqlStr += ",tb1.J0033 as tb1_J0033"
        '（認定値）
        SqlStr += ",tb1.J0038 as tb1_J0038"
        SqlStr += ",tb1.J0039 as tb1_J0039"
        '１段階チェック　幼児数（実員）
        SqlStr += ",tb1.J0041 as tb1_J0041"
        SqlStr += ",tb1.J0042 as tb1_J0042"
        '（認定値）
        SqlStr += ",tb1.J0043 as tb1_J0043"
        SqlStr += ",tb1.J0045 as tb1_J0045"
        SqlStr += ",tb1.J0046 as tb1_J0046"
        SqlStr += ",tb1.J0047 as tb1_J0047"
        SqlStr += ",tb1.J0048 as tb1_J0048"
        SqlStr += ",tb1.J0049 as tb1_J0049"
        '１段階チェック　法人本部の需要費認定額　Ｍ２５０ - Ｎ２５０ = 0でない　Ｍ２５０、Ｎ２５０は０超の数値
        SqlStr += ",tb1.J0053 as tb1_J0053"
        SqlStr += ",tb1.J0058 as tb1_J0058"
        SqlStr += ",tb1.J0059 as tb1_J0059"
        '２段階チェック　幼児数（実員）
        SqlStr += ",tb1.J0061 as tb1_J0061"
        SqlStr += ",tb1.J0062 as tb1_J0062"
        '（認定値）
        SqlStr += ",tb1.J0073 as tb1_J0073"
        '２段階チェック　法人保育所等の需要費監査額　Ｊ２４９
        SqlStr += ",tb1.J0078 as tb1_J0078"
        SqlStr += ",tb1.J0079 as tb1_J0079"
        SqlStr += ",tb1.J0081 as tb1_J0081"
        SqlStr += ",tb1.J0082 as tb1_J0082"
        '（認定値）
        SqlStr += ",tb1.J0083 as tb1_J0083"
        SqlStr += ",tb1.J0085 as tb1_J0085"
        SqlStr += ",tb1.J0086 as tb1_J0086"
        SqlStr += ",tb1.J0088 as tb1_J0088"
        SqlStr += ",tb1.J0089 as tb1_J0089"
        SqlStr += ",tb1.J0093 as tb1_J0093"
        '２段階チェック　法人本部の需要費認定値　Ｎ２４９
        SqlStr += ",tb1.J0098 as tb1_J0098"
        SqlStr += ",tb1.J0099 as tb1_J0099"
        SqlStr += ",tb1.J0101 as tb1_J0101"
        SqlStr += ",tb1.J0102 as tb1_J0102"
        '（認定値）
        SqlStr += ",tb1.J0103 as tb1_J0103"
        SqlStr += ",tb1.J0105 as tb1_J0105"
        SqlStr += ",tb1.J0106 as tb1_J0106"
        SqlStr += ",tb1.J0108 as tb1_J0108"
        SqlStr += ",tb1.J0109 as tb1_J0109"
        SqlStr += ",tb1.J0113 as tb1_J0113"
        '　−・・・（４段目）　需要費計　
        SqlStr += ",tb1.J0118 as tb1_J0118"
        SqlStr += ",tb1.J0119 as tb1_J0119"
        SqlStr += ",tb1.J0121 as tb1_J0121"
        SqlStr += ",tb1.J0122 as tb1_J0122"
        '（認定値）
        SqlStr += ",tb1.J0133 as tb1_J0133"
        SqlStr += ",tb1.J0138 as tb1_J0138"
        SqlStr += ",tb1.J0139 as tb1_J0139"
        SqlStr += ",tb1.J0143 as tb1_J0143"
        SqlStr += ",tb1.J0148 as tb1_J0148"
        SqlStr += ",tb1.J0149 as tb1_J0149"
        SqlStr += ",tb1.J0151 as tb1_J0151"
        SqlStr += ",tb1.J0152 as tb1_J0152"
        '　−・・・（５段目）　各段計(各列２列目以降の合計)　
        SqlStr += ",tb1.J0163 as tb1_J0163"
        SqlStr += ",tb1.J0168 as tb1_J0168"
        SqlStr += ",tb1.J0169 as tb1_J0169"
        SqlStr += ",tb1.J0173 as tb1_J0173"
        SqlStr += ",tb1.J0178 as tb1_J0178"
        SqlStr += ",tb1.J0179 as tb1_J0179"
        SqlStr += ",tb1.J0181 as tb1_J0181"
        '（認定値）
        SqlStr += ",tb1.J0182 as tb1_J0182"
        SqlStr += ",tb1.J0191 as tb1_J0191"
        SqlStr += ",tb1.J0192 as tb1_J0192"
        SqlStr += ",tb1.J0193 as tb1_J0193"

        '更新日付はチェックにはいれず
        SqlStr += ",tb1.UPDCHK as tb1_UPDCHK"
        '------------------------------------------------------

        SqlStr += " from JISY0913 as tb1"

        '対象を求める条件 -------------------------------------------
        SqlStr += " " & " where" & " tb1.NENDO = " & " " & Chr(39) & gﾈﾝﾄﾞ & Chr(39) & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 300 and 887"

        ' In the WHERE clause above, gﾈﾝﾄﾞ is wrapped in single quotes, while the two codes are
        ' inserted bare, as numbers. For example, with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 450,
        ' the text reads "tb1.TCD =  13  and  tb1.HCD =  450 and  tb1.HCD between 300 and 887".
        ' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250, the range test excludes every row, so the query returns
        ' nothing.
        SqlStr += ";"

        ' The finished statement, ending in ";", is returned as the function result.
        Sql_Select_Set = SqlStr
    End Function

End Class
