' Runs the input check for one record on this page and builds the query that reads that record's
' stored values. Data_Check copies the page's key values into a ClsCheck instance, blanks every
' marker label and empties the work tables. It then runs the check for the current gskbn1 and asks
' HJERR, code by code, whether a '△' or '×' row exists, writing CHK or ERR beside the matching
' field. It moves focus to the first warned field of a fixed group and opens the error-list print
' page. Sql_Select_Set returns a SELECT on JISY08K7 filtered by the same page-level values.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Partial Public Class J070112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once every lookup and the print request have run, whether or not any CHK or ERR
    ''' mark was set. It returns False only after a caught exception and its message box, so True
    ''' means the check ran, not that the input passed.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Stays False until the last statement of the Try block, so an exception anywhere before
        ' it leaves False as the result.
        Dim RtnVal As Boolean = False                                'メソッド戻り値
        ' The checker is opened before the Try block, so an exception from Open goes straight to
        ' the caller, with neither the JMsgBox call nor the Close in Finally.
        Dim clsChk As New ClsCheck()

        '接続
        clsChk.Open()

        ' The page-level values are copied onto the checker before any work-table, check or Exist
        ' call, so all of those calls run with the current record's values already in place.
        clsChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsChk.gdiv = gdiv


        ' Holds the first TextBox that should take focus; if no lookup in the focus group hits, it
        ' stays Nothing and Focus is never called.
        Dim フォーカスセット As TextBox = Nothing
        '入力チェック
        Try

            'Check初期化
            J0001MK.Text = ""
            ' Every marker label is blanked before the lookups, so marks from an earlier check on
            ' the same page do not survive; only labels whose code is found again get CHK or ERR.
            J0011MK.Text = ""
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
            J0053MK.Text = ""
            J0071MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0133MK.Text = ""
            J0141MK.Text = ""
            J0143MK.Text = ""
            J0161MK.Text = ""
            J0163MK.Text = ""
            J0171MK.Text = ""
            J0173MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""

            フォーカスセット = Nothing

            'ワークテーブル削除（スキップした分も含める）
            clsChk.HJERR削()
            ' Both deletions must stay ahead of J070112CHK and HJERR作, because the Exist lookups
            ' below read HJERR only after those calls have run.
            clsChk.HJERRW削()

            'エラーチェック開始
            clsChk.J070112CHK(0, gskbn1)       'チェック開始
            ' Runs after J070112CHK and before the first Exist lookup on the HJERR table; the
            ' unexplained argument 58 is passed unchanged.
            clsChk.HJERR作(58) 'エラーチェック終了

            '入力エラーチェック項目ごとにロジックを分岐
            Dim wKOMK As String = "EJ71B"
            ' gskbn1 picks the five-character ERRCD prefix, and any value not listed keeps the
            ' default EJ71B, the same as 7112. For example, gskbn1 = "7114" gives EJ71D, so the
            ' first lookup below searches HJERR for ERRCD "EJ71D25". 7115 gives EJ71E and 7116
            ' gives EJ71G.
            Select Case gskbn1
                Case "7112"
                    wKOMK = "EJ71B"
                Case "7113"
                    wKOMK = "EJ71C"
                Case "7114"
                    wKOMK = "EJ71D"
                Case "7115"
                    wKOMK = "EJ71E"
                Case "7116"
                    wKOMK = "EJ71G"
                Case "7117"
                    wKOMK = "EJ71H"
                Case "7118"
                    wKOMK = "EJ71I"
                Case "7119"
                    wKOMK = "EJ71J"
                Case "711A"
                    wKOMK = "EJ71K"
            End Select


            ' Each lookup joins the prefix to a two-digit suffix and asks whether HJERR has that
            ' ERRCD with 正誤 = '△'. This first block of ten codes (25, 27, 29, 44, 46, 48, 55, 56,
            ' 57, 58) both marks a label and competes for focus. Each If sets フォーカスセット only while
            ' it is Nothing, so the earliest hit in this order wins: hits on 29 and 44 give focus
            ' to J0051, not J0071.
            If clsChk.Exist(1, wKOMK & "25", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0011MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0011
                End If
            End If
            ' Same pattern as above for code 27 and field J0031; moving this block earlier or
            ' later changes which field gets focus when several codes hit.
            If clsChk.Exist(1, wKOMK & "27", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0031MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0031
                End If
            End If
            If clsChk.Exist(1, wKOMK & "29", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0051MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0051
                End If
            End If
            ' Code 44 is the first of this block outside the 20s; its field J0071 takes focus only
            ' when 25, 27 and 29 all missed.
            If clsChk.Exist(1, wKOMK & "44", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0071MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0071
                End If
            End If
            If clsChk.Exist(1, wKOMK & "46", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0091MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0091
                End If
            End If
            If clsChk.Exist(1, wKOMK & "48", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0111MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0111
                End If
            End If
            ' Codes 55 to 58 keep the same order as their fields J0131, J0141, J0161 and J0171, so
            ' focus goes to the topmost of these that has a warning.
            If clsChk.Exist(1, wKOMK & "55", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0131MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0131
                End If
            End If
            If clsChk.Exist(1, wKOMK & "56", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0141MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0141
                End If
            End If
            If clsChk.Exist(1, wKOMK & "57", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0161MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0161
                End If
            End If
            ' Code 58 is the last lookup that can set focus; every '△' lookup after this block
            ' writes CHK without touching フォーカスセット.
            If clsChk.Exist(1, wKOMK & "58", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0171MK.Text = "CHK"                                    'エラーメッセージ表示
                If フォーカスセット Is Nothing Then                                     'フォーカスは一つ目のエラー項目にセット
                    フォーカスセット = J0171
                End If
            End If

            '警告メッセージ

            If clsChk.Exist(1, wKOMK & "20", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                ' From here the '△' lookups only write CHK, so these fields never receive focus,
                ' even when they are the only warnings found.
                J0013MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "21", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0023MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "22", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0033MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "23", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0043MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "24", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0053MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            ' Code 26 writes CHK to J0021MK, but code 02 in the '×' block can later overwrite the
            ' same label with ERR.
            If clsChk.Exist(1, wKOMK & "26", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0021MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "28", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0041MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            ' Codes 51 to 54 mark the third column of the fields whose first column takes focus
            ' through codes 55 to 58 above, e.g. 51 marks J0133MK while 55 marks J0131MK.
            If clsChk.Exist(1, wKOMK & "51", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0133MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "52", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0143MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "53", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0163MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "54", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0173MK.Text = "CHK"                                    'エラーメッセージ表示
            End If

            ' JP117161 Start Add 
            If clsChk.Exist(1, wKOMK & "45", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0081MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            ' Codes 45 and 47 mark J0081MK and J0101MK, two labels that codes 30 and 37 in the '×'
            ' block can later overwrite with ERR.
            If clsChk.Exist(1, wKOMK & "47", "HJERR", "ERRCD", "正誤 = '△' ") = True Then         'マーク文字表示 
                J0101MK.Text = "CHK"                                    'エラーメッセージ表示
            End If
            ' JP117161 End  Add

            '論理チェックエラーが存在している時は、論理エラーを印字する
            If clsChk.Exist(1, wKOMK & "01", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                ' The '×' lookups write ERR and never set focus, so a record whose only findings
                ' are errors leaves フォーカスセット as the warning block left it.
                J0001MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            ' Six labels are written by both marks: J0021MK (26 then 02), J0023MK (21 then 04),
            ' J0041MK (28 then 11), J0043MK (23 then 13), J0081MK (45 then 30) and J0101MK (47
            ' then 37). Because the '×' lookups come last, ERR always replaces CHK on these
            ' labels; reordering the blocks would reverse that.
            If clsChk.Exist(1, wKOMK & "02", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0021MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "03", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0022MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "04", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0023MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "06", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0025MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "07", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0026MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "08", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0027MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "09", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0028MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "10", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0029MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "11", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0041MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "12", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0042MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "13", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0043MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "15", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0045MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "16", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0046MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "17", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0047MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "18", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0048MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "19", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0049MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            ' '×' suffixes are 01 to 19 except 05 and 14, then 30 to 43, 49 and 50. '△' suffixes
            ' are 20 to 29, 44 to 48 and 51 to 58, so no suffix is looked up under both marks.
            If clsChk.Exist(1, wKOMK & "30", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0081MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "31", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0082MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "32", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0083MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "33", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0085MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "34", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0086MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "35", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0088MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "36", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0089MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "37", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0101MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "38", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0102MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "39", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0103MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "40", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0105MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "41", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0106MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "42", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0108MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "43", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0109MK.Text = "ERR"                                    'エラーメッセージ表示
            End If

            ' Codes 49 and 50 mark J0191MK and J0192MK, the only labels here that no '△' lookup
            ' writes and that are not beside a focus field.
            If clsChk.Exist(1, wKOMK & "49", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0191MK.Text = "ERR"                                    'エラーメッセージ表示
            End If
            If clsChk.Exist(1, wKOMK & "50", "HJERR", "ERRCD", "正誤 = '×' ") = True Then         'マーク文字表示 
                J0192MK.Text = "ERR"                                    'エラーメッセージ表示
            End If

            ' Focus is called once, after every lookup, on the control chosen by the first
            ' focus-block hit; on a server control it sets which control has focus when the page
            ' is rendered.
            If フォーカスセット IsNot Nothing Then                                      'エラー項目があったら
                フォーカスセット.Focus()                                                'フォーカスをセット
            End If

            ' The print request runs even when no mark was set. gikbn1 is assigned before pm is
            ' stored in Session("Param"), and Window_Open comes after both, so JPRINT.aspx?P=ERR1
            ' opens only once the session entry is in place.
            pm.gikbn1 = 2                                               'エラーリストを印刷する
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached only when every call above completed without throwing.
            RtnVal = True

        Catch ex As Exception
            ' Shows the exception message tagged with the method name, then returns the
            ' still-False result. The Finally block runs before that return completes, so the
            ' checker is closed on this path as well.
            JMsgBox("Data_Check", ex.Message)
            Return RtnVal                                           'メソッドを抜ける
        Finally
            ' Runs on both the normal path and the caught-exception path, after the return value
            ' is fixed.
            clsChk.Close()                                          '切断
        End Try

        ' Only the normal path reaches this line, and RtnVal is True by then.
        Return RtnVal

    End Function 'データチェック

    '最新データ検索用SQL文作成
    Private Function Sql_Select_Set() As String

        ' Builds the statement as one string and runs nothing. Every selected column gets a tb1_
        ' alias, so a reader of the result must use names such as tb1_J0011 or tb1_UPDCHK rather
        ' than the bare column names.
        Dim RtnVal As String = ""                                    'メソッド戻り値

        'SQL文作成
        RtnVal = "select "

        'フィールド設定
        RtnVal += " tb1.NENDO as tb1_NENDO"
        ' The four key columns NENDO, TCD, HCD and KBN are selected together with the values, so
        ' each returned row also carries the keys it matched.
        RtnVal += ",tb1.TCD as tb1_TCD"
        RtnVal += ",tb1.HCD as tb1_HCD"
        RtnVal += ",tb1.KBN as tb1_KBN"
        RtnVal += ",tb1.J0011 as tb1_J0011"
        RtnVal += ",tb1.J0012 as tb1_J0012"
        RtnVal += ",tb1.J0015 as tb1_J0015"
        RtnVal += ",tb1.J0016 as tb1_J0016"
        RtnVal += ",tb1.J0017 as tb1_J0017"
        RtnVal += ",tb1.J0031 as tb1_J0031"
        RtnVal += ",tb1.J0032 as tb1_J0032"
        RtnVal += ",tb1.J0035 as tb1_J0035"
        RtnVal += ",tb1.J0036 as tb1_J0036"
        RtnVal += ",tb1.J0037 as tb1_J0037"
        RtnVal += ",tb1.J0051 as tb1_J0051"
        RtnVal += ",tb1.J0052 as tb1_J0052"
        RtnVal += ",tb1.J0055 as tb1_J0055"
        RtnVal += ",tb1.J0056 as tb1_J0056"
        RtnVal += ",tb1.J0057 as tb1_J0057"
        RtnVal += ",tb1.J0071 as tb1_J0071"
        RtnVal += ",tb1.J0072 as tb1_J0072"
        RtnVal += ",tb1.J0075 as tb1_J0075"
        RtnVal += ",tb1.J0076 as tb1_J0076"
        RtnVal += ",tb1.J0091 as tb1_J0091"
        RtnVal += ",tb1.J0092 as tb1_J0092"
        RtnVal += ",tb1.J0095 as tb1_J0095"
        RtnVal += ",tb1.J0096 as tb1_J0096"
        RtnVal += ",tb1.J0111 as tb1_J0111"
        RtnVal += ",tb1.J0112 as tb1_J0112"
        RtnVal += ",tb1.J0115 as tb1_J0115"
        RtnVal += ",tb1.J0116 as tb1_J0116"
        RtnVal += ",tb1.J0131 as tb1_J0131"
        RtnVal += ",tb1.J0132 as tb1_J0132"
        RtnVal += ",tb1.J0135 as tb1_J0135"
        RtnVal += ",tb1.J0136 as tb1_J0136"
        RtnVal += ",tb1.J0137 as tb1_J0137"
        RtnVal += ",tb1.J0141 as tb1_J0141"
        RtnVal += ",tb1.J0142 as tb1_J0142"
        RtnVal += ",tb1.J0145 as tb1_J0145"
        RtnVal += ",tb1.J0146 as tb1_J0146"
        RtnVal += ",tb1.J0147 as tb1_J0147"
        RtnVal += ",tb1.J0161 as tb1_J0161"
        RtnVal += ",tb1.J0162 as tb1_J0162"
        RtnVal += ",tb1.J0165 as tb1_J0165"
        RtnVal += ",tb1.J0166 as tb1_J0166"
        RtnVal += ",tb1.J0167 as tb1_J0167"
        RtnVal += ",tb1.J0171 as tb1_J0171"
        RtnVal += ",tb1.J0172 as tb1_J0172"
        RtnVal += ",tb1.J0175 as tb1_J0175"
        RtnVal += ",tb1.J0176 as tb1_J0176"
        RtnVal += ",tb1.J0177 as tb1_J0177"
        ' The J columns are not in numeric order: J0001 and the rest of the list follow J0177, so
        ' any code that reads columns by position must follow this order.
        RtnVal += ",tb1.J0001 as tb1_J0001"
        RtnVal += ",tb1.J0013 as tb1_J0013"
        RtnVal += ",tb1.J0018 as tb1_J0018"
        RtnVal += ",tb1.J0019 as tb1_J0019"
        RtnVal += ",tb1.J0021 as tb1_J0021"
        RtnVal += ",tb1.J0022 as tb1_J0022"
        RtnVal += ",tb1.J0023 as tb1_J0023"
        RtnVal += ",tb1.J0025 as tb1_J0025"
        RtnVal += ",tb1.J0026 as tb1_J0026"
        RtnVal += ",tb1.J0027 as tb1_J0027"
        RtnVal += ",tb1.J0028 as tb1_J0028"
        RtnVal += ",tb1.J0029 as tb1_J0029"
        RtnVal += ",tb1.J0033 as tb1_J0033"
        RtnVal += ",tb1.J0038 as tb1_J0038"
        RtnVal += ",tb1.J0039 as tb1_J0039"
        RtnVal += ",tb1.J0041 as tb1_J0041"
        RtnVal += ",tb1.J0042 as tb1_J0042"
        RtnVal += ",tb1.J0043 as tb1_J0043"
        RtnVal += ",tb1.J0045 as tb1_J0045"
        RtnVal += ",tb1.J0046 as tb1_J0046"
        RtnVal += ",tb1.J0047 as tb1_J0047"
        RtnVal += ",tb1.J0048 as tb1_J0048"
        RtnVal += ",tb1.J0049 as tb1_J0049"
        RtnVal += ",tb1.J0053 as tb1_J0053"
        RtnVal += ",tb1.J0058 as tb1_J0058"
        RtnVal += ",tb1.J0059 as tb1_J0059"
        RtnVal += ",tb1.J0061 as tb1_J0061"
        RtnVal += ",tb1.J0062 as tb1_J0062"
        RtnVal += ",tb1.J0063 as tb1_J0063"
        RtnVal += ",tb1.J0073 as tb1_J0073"
        RtnVal += ",tb1.J0078 as tb1_J0078"
        RtnVal += ",tb1.J0079 as tb1_J0079"
        RtnVal += ",tb1.J0081 as tb1_J0081"
        RtnVal += ",tb1.J0082 as tb1_J0082"
        RtnVal += ",tb1.J0083 as tb1_J0083"
        RtnVal += ",tb1.J0085 as tb1_J0085"
        RtnVal += ",tb1.J0086 as tb1_J0086"
        RtnVal += ",tb1.J0088 as tb1_J0088"
        RtnVal += ",tb1.J0089 as tb1_J0089"
        RtnVal += ",tb1.J0093 as tb1_J0093"
        RtnVal += ",tb1.J0098 as tb1_J0098"
        RtnVal += ",tb1.J0099 as tb1_J0099"
        RtnVal += ",tb1.J0101 as tb1_J0101"
        RtnVal += ",tb1.J0102 as tb1_J0102"
        RtnVal += ",tb1.J0103 as tb1_J0103"
        RtnVal += ",tb1.J0105 as tb1_J0105"
        RtnVal += ",tb1.J0106 as tb1_J0106"
        RtnVal += ",tb1.J0108 as tb1_J0108"
        RtnVal += ",tb1.J0109 as tb1_J0109"
        RtnVal += ",tb1.J0113 as tb1_J0113"
        RtnVal += ",tb1.J0118 as tb1_J0118"
        RtnVal += ",tb1.J0119 as tb1_J0119"
        RtnVal += ",tb1.J0121 as tb1_J0121"
        RtnVal += ",tb1.J0122 as tb1_J0122"
        RtnVal += ",tb1.J0123 as tb1_J0123"
        RtnVal += ",tb1.J0133 as tb1_J0133"
        RtnVal += ",tb1.J0138 as tb1_J0138"
        RtnVal += ",tb1.J0139 as tb1_J0139"
        RtnVal += ",tb1.J0143 as tb1_J0143"
        RtnVal += ",tb1.J0148 as tb1_J0148"
        RtnVal += ",tb1.J0149 as tb1_J0149"
        RtnVal += ",tb1.J0151 as tb1_J0151"
        RtnVal += ",tb1.J0152 as tb1_J0152"
        RtnVal += ",tb1.J0163 as tb1_J0163"
        RtnVal += ",tb1.J0168 as tb1_J0168"
        RtnVal += ",tb1.J0169 as tb1_J0169"
        RtnVal += ",tb1.J0173 as tb1_J0173"
        RtnVal += ",tb1.J0178 as tb1_J0178"
        RtnVal += ",tb1.J0179 as tb1_J0179"
        RtnVal += ",tb1.J0181 as tb1_J0181"
        RtnVal += ",tb1.J0182 as tb1_J0182"
        RtnVal += ",tb1.J0191 as tb1_J0191"
        RtnVal += ",tb1.J0192 as tb1_J0192"
        RtnVal += ",tb1.J0193 as tb1_J0193"
        ' The ten columns 入力フラグ01 to 入力フラグ10 come after all J columns and before UPDCHK, which is
        ' the last field selected.
        RtnVal += ",tb1.入力フラグ01 as tb1_入力フラグ01"
        RtnVal += ",tb1.入力フラグ02 as tb1_入力フラグ02"
        RtnVal += ",tb1.入力フラグ03 as tb1_入力フラグ03"
        RtnVal += ",tb1.入力フラグ04 as tb1_入力フラグ04"
        RtnVal += ",tb1.入力フラグ05 as tb1_入力フラグ05"
        RtnVal += ",tb1.入力フラグ06 as tb1_入力フラグ06"
        RtnVal += ",tb1.入力フラグ07 as tb1_入力フラグ07"
        RtnVal += ",tb1.入力フラグ08 as tb1_入力フラグ08"
        RtnVal += ",tb1.入力フラグ09 as tb1_入力フラグ09"
        RtnVal += ",tb1.入力フラグ10 as tb1_入力フラグ10"
        ' Only the first field has no leading comma, and every later fragment brings its own. A
        ' field added after the first must keep the ',tb1.X as tb1_X' form, or the list gains a
        ' stray or missing comma before from.
        RtnVal += ",tb1.UPDCHK as tb1_UPDCHK"

        'From Where句設定
        RtnVal += " from JISY08K7 as tb1"
        ' NENDO and KBN are compared as quoted strings, but the TCD and HCD values are inserted
        ' unquoted, so those values must be numeric text. HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie
        ' between 300 and 887, so a value of 250 returns no row. With gskbn1 = "7113", the last
        ' condition reads KBN = '7113'.
        RtnVal += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                  " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                  " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & _
                  " and  tb1.HCD between 300 and 887 " & _
                  " and  tb1.KBN = '" & gskbn1 & "'"

        ' The statement ends with a semicolon, so any clause appended after this function returns
        ' would land after the terminator.
        RtnVal += ";"
        Return RtnVal

    End Function

End Class
