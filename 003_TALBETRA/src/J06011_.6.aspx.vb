' Handles the postbacks of an ASP.NET input form whose values are written to tables JISY07011 and
' JISY07012, keyed by the year, prefecture and insurer numbers held in page fields. Registering
' first runs Gamen_Check on four count boxes. It then opens one ODBC transaction and runs
' Data_Update, two ClsKousin steps and Data_Set, which commit or roll back as a unit. The two SQL
' builders concatenate every box's value into an UPDATE guarded by the gupdchk tokens: each sets
' UPDCHK to entry 0 and matches only a row whose UPDCHK equals entry 1 or entry 2. Back either
' refreshes through ClsJan or deletes both tables' rows, depending on whether the Back button's
' OnClientClick was emptied by a successful registration, and then redirects to the menu.
Partial Public Class J06011画
    Inherits System.Web.UI.Page

    ''-------------------------------------------------------------------------------
    ''   データチェック
    ''-------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean

        ' Starts False and becomes True only when none of the four boxes failed, so any rejected
        ' box makes the function return False.
        Dim vRtn As Boolean = False

        ' Becomes True at the first box that fails to parse and is never reset. That is what lets
        ' vErrObj keep the earliest bad box instead of the last one.
        Dim vErrFlg As Boolean = False                  ' ｴﾗｰ有りﾌﾗｸﾞ
        ' Holds the first rejected TextBox in check order J1191, J2191, J3191, J4191. It is
        ' assigned only together with vErrFlg, so it is set whenever the final error branch calls
        ' Focus on it.
        Dim vErrObj As TextBox = Nothing                ' ｴﾗｰ背景色

        '入力必須チェック

        ' (1)  薬品

        ' ①  外来月（延数 ８２図７）

        ' 入力値設定
        J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow)

        ' 入力項目チェック
        If Decimal.TryParse(J1191.Text, Nothing) = False Then
            ' 不正入力
            J1191.Text = 0
            ' Only the first failing box is recorded; a later bad box is still reset to "0" but
            ' does not take the focus. Example: if J1191 holds "abc" and J3191 holds "x", both
            ' show "0" afterwards and focus goes to J1191.
            If vErrFlg = False Then
                vErrFlg = True
                vErrObj = J1191
            End If
        Else
            ' StrConv above narrows full-width characters, so digits typed in full-width form
            ' become ASCII before parsing. A valid value is then redisplayed with group separators
            ' and no decimal places, e.g. "１２３４５" becomes "12345" and then "12,345". The separated
            ' form still parses later, because Decimal.Parse's default number style allows
            ' thousands separators.
            J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
        End If


        ' ②  入院月（延数 ８３図−１）

        ' 入力値設定
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)

        ' 入力項目チェック
        If Decimal.TryParse(J2191.Text, Nothing) = False Then
            ' 不正入力
            J2191.Text = 0
            ' Same first-error rule as for J1191: J2191 becomes the focus target only if J1191
            ' parsed.
            If vErrFlg = False Then
                vErrFlg = True
                vErrObj = J2191
            End If
        Else
            ' Same narrow, parse and reformat cycle. A fraction such as "12.6" is redisplayed as
            ' "13", and that rounded text is what Sql_Update_Set_02 later reads from the box.
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If


        ' (2)  検査

        ' ①  外来月（件数 ８３図７）

        ' 入力値設定
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)

        ' 入力項目チェック
        If Decimal.TryParse(J3191.Text, Nothing) = False Then
            ' 不正入力
            J3191.Text = 0
            ' J3191 takes the focus only when both J1191 and J2191 parsed.
            If vErrFlg = False Then
                vErrFlg = True
                vErrObj = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If


        ' ②  入院月（件数 ８４図−１）

        ' 入力値設定
        J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow)

        ' 入力項目チェック
        If Decimal.TryParse(J4191.Text, Nothing) = False Then
            ' 不正入力
            J4191.Text = 0
            ' J4191 is last in the order, so it receives focus only when J1191, J2191 and J3191
            ' all parsed.
            If vErrFlg = False Then
                vErrFlg = True
                vErrObj = J4191
            End If
        Else
            ' Boxes that pass keep their reformatted text even when another box failed, so a
            ' rejected submit still changes how the valid entries look.
            J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
        End If


        ' ドクターフィーはチェックしない「 J51.Text 」


        If vErrFlg = True Then
            ' One alert covers every failure. JMsgBox registers it under a fixed key, so no later
            ' JMsgBox call in this request can add a second alert.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus moves to the earliest rejected box, which by now shows "0" instead of what the
            ' user typed.
            vErrObj.Focus()
            ' Returning False makes the register handler stop before it opens any connection.
            vRtn = False
        Else
            vRtn = True
        End If
        Return vRtn

    End Function

    ''-------------------------------------------------------------------------------
    ''   更新用ＳＱＬ文生成　ＪＩＳＹ０７０１１
    ''-------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String

        ' ***************************************************
        ' *    テーブル：ＪＩＳＹ０７０１１
        ' *　 説明　：病院実績
        ' ***************************************************

        Dim vSql_Str As String


        ' ========================================================
        ' 更新
        ' ========================================================

        ' 実行ＳＱＬ設定
        vSql_Str = "UPDATE JISY07011 SET "

        ' (1)  薬品

        ' ①  外来月（延数 ８２図７）

        ' 数量（外来）
        vSql_Str = vSql_Str & " J1021 =  " & Decimal.Parse(J1021.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J1031 =  " & Decimal.Parse(J1031.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' ＳＰ
        vSql_Str = vSql_Str & ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        ' Each row index 01–09 contributes one quoted symbol column and three numeric columns.
        ' Symbols pass through cm.SanitizeSQL inside single quotes. Numbers go through
        ' Decimal.Parse and back to text, so only a parsed value reaches the SQL. A blank or
        ' non-numeric box makes Decimal.Parse throw FormatException and no statement is returned.
        ' Example: "1,234" is appended as ",J104101 =  1234".
        vSql_Str = vSql_Str & ",J104101 =  " & Decimal.Parse(J104101.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104401 =  " & Decimal.Parse(J104401.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104501 =  " & Decimal.Parse(J104501.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        ' The same four-column pattern repeats for rows 02 through 09, with the row number as the
        ' last two digits of each column name.
        vSql_Str = vSql_Str & ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104102 =  " & Decimal.Parse(J104102.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104402 =  " & Decimal.Parse(J104402.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104502 =  " & Decimal.Parse(J104502.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104103 =  " & Decimal.Parse(J104103.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104403 =  " & Decimal.Parse(J104403.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104503 =  " & Decimal.Parse(J104503.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104104 =  " & Decimal.Parse(J104104.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104404 =  " & Decimal.Parse(J104404.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104504 =  " & Decimal.Parse(J104504.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104105 =  " & Decimal.Parse(J104105.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104405 =  " & Decimal.Parse(J104405.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104505 =  " & Decimal.Parse(J104505.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104106 =  " & Decimal.Parse(J104106.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104406 =  " & Decimal.Parse(J104406.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104506 =  " & Decimal.Parse(J104506.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104107 =  " & Decimal.Parse(J104107.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104407 =  " & Decimal.Parse(J104407.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104507 =  " & Decimal.Parse(J104507.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104108 =  " & Decimal.Parse(J104108.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104408 =  " & Decimal.Parse(J104408.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104508 =  " & Decimal.Parse(J104508.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J104109 =  " & Decimal.Parse(J104109.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104409 =  " & Decimal.Parse(J104409.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J104509 =  " & Decimal.Parse(J104509.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）

        ' 金額（外来）
        vSql_Str = vSql_Str & ",J1201 =  " & Decimal.Parse(J1201.Text).ToString                      ' 金額（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 金額（入院）
        vSql_Str = vSql_Str & ",J1205 =  " & Decimal.Parse(J1205.Text).ToString                      ' 金額（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' 数量（外来）
        vSql_Str = vSql_Str & ",J1211 =  " & Decimal.Parse(J1211.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J1215 =  " & Decimal.Parse(J1215.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）


        ' ②  入院月（延数 ８３図−１）

        ' 数量（外来）
        vSql_Str = vSql_Str & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' ＳＰ
        vSql_Str = vSql_Str & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        ' Unlike the 104 block, each row here writes five columns: the 2040nn symbol, the 2041nn
        ' quantity, the 2001nn symbol, then the 2044nn and 2045nn numbers.
        vSql_Str = vSql_Str & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        ' Second quoted text column of the row, quoted through SanitizeSQL the same way as the
        ' 2040nn symbol.
        vSql_Str = vSql_Str & ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"               '  商品記号　入院                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）

        ' 金額（外来）
        vSql_Str = vSql_Str & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString                      ' 金額（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 金額（入院）
        vSql_Str = vSql_Str & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString                      ' 金額（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' 数量（外来）
        vSql_Str = vSql_Str & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' The matched row gets its UPDCHK replaced by gupdchk(0). Sql_Update_Set_02 writes the
        ' same entry into JISY07012.
        vSql_Str = vSql_Str & ",UPDCHK = '" & gupdchk(0) & "'"

        ' Where句設定
        vSql_Str = vSql_Str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                              "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                              "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                              "  and   HCD between 300 and 887" & _
                              "   and   DIV = 00"

        ' The update touches only a row whose UPDCHK still equals gupdchk(1), the token for this
        ' table. If that value has since changed, or the insurer number lies outside 300–887, the
        ' WHERE matches no row and the statement changes nothing instead of raising an error. The
        ' string ends with a semicolon, as the delete batch in the back handler also does.
        vSql_Str = vSql_Str & " AND UPDCHK = '" & gupdchk(1) & "';"

        ' Only the SQL text is returned; this function executes nothing.
        Return vSql_Str

    End Function

    ''-------------------------------------------------------------------------------
    ''   更新用ＳＱＬ文生成　ＪＩＳＹ０７０１２
    ''-------------------------------------------------------------------------------
    Private Function Sql_Update_Set_02() As String

        ' ***************************************************
        ' *    テーブル：ＪＩＳＹ０７０１２
        ' *　 説明　：病院実績
        ' ***************************************************

        Dim vSql_Str As String

        ' ========================================================
        ' 更新
        ' ========================================================

        ' 実行ＳＱＬ設定
        vSql_Str = "UPDATE JISY07012 SET "

        ' (1)  薬品

        ' ③  外来月（延数 ８４図−１）

        ' 数量（外来）
        vSql_Str = vSql_Str & " J3021 =  " & Decimal.Parse(J3021.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' ＳＰ
        vSql_Str = vSql_Str & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        ' Same four-columns-per-row layout as the 104 block of JISY07011, but for rows 01–07 only.
        vSql_Str = vSql_Str & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）

        ' 金額（外来）
        vSql_Str = vSql_Str & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString                      ' 金額（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 金額（入院）
        vSql_Str = vSql_Str & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString                      ' 金額（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' 数量（外来）
        vSql_Str = vSql_Str & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）


        ' (2)  検査

        ' ③  外来月（件数 ８５図−１）

        ' 渡　数量（検体数）　　（外来）（Ｊ４０２１）　＝　数値　Ｎ９（９）
        vSql_Str = vSql_Str & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 渡　数量（検体数）　　（入院）（Ｊ４０３１）　＝　数値　Ｎ９（９）
        vSql_Str = vSql_Str & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' ＳＰ
        vSql_Str = vSql_Str & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        ' Rows 01–07 again: symbol, outpatient quantity, outpatient amount and inpatient quantity.
        ' Any non-numeric box aborts the build with a FormatException from Decimal.Parse.
        vSql_Str = vSql_Str & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"               '  商品記号　外来                （英数カナ文字と【 ；；；】）
        vSql_Str = vSql_Str & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString                  '  数量　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString                  '  金額　外来                    （９．９９９．９９９．９９９．９９９．９９９）
        vSql_Str = vSql_Str & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString                  '  数量　入院                    （９．９９９．９９９．９９９．９９９．９９９）

        ' 金額（外来）
        vSql_Str = vSql_Str & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString                      ' 金額（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 金額（入院）
        vSql_Str = vSql_Str & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString                      ' 金額（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' 数量（外来）
        vSql_Str = vSql_Str & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString                      ' 数量（外来）                （９．９９９．９９９．９９９．９９９．９９９）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString                      ' 数量（入院）                （９．９９９．９９９．９９９．９９９．９９９）

        ' (3)  輸血

        ' ■  修正　２０１６年６月６日　検体数が計算で使用されないとのことでチェックＮＧになる

        ' ④  入院月（件数 ８５図−２）

        ' 数量（外来）
        vSql_Str = vSql_Str & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString                      ' 数量（外来）            　（９．９９９．９９９．９９９．９９９．９９９（検体数有り）
        ' 数量（入院）
        vSql_Str = vSql_Str & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString                      ' 数量（入院）            　（９．９９９．９９９．９９９．９９９．９９９（検体数有り）


        ' *************************************************************
        ' *    新算定要件項目追加　ＨＪＮ
        ' *************************************************************
        ' (1) 薬品
        vSql_Str = vSql_Str & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString                    ' 外来      （１．９９９．９９９．９９９．９９９．９９９）
        ' J1191, J2191 and the J3191 and J4191 below are the boxes Gamen_Check narrowed and
        ' reformatted with group separators, e.g. "12,345". Decimal.Parse accepts that form and
        ' ToString emits "12345", so the separators never reach the SQL.
        vSql_Str = vSql_Str & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString                    ' 入院      （１．９９９．９９９．９９９．９９９．９９９）
        ' (2) 検査
        vSql_Str = vSql_Str & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString                    ' 外来      （１．９９９．９９９．９９９．９９９．９９９）
        ' Of the 191 columns, only J1191 through J4191 pass through Gamen_Check; J5191 below is
        ' parsed here directly from its box.
        vSql_Str = vSql_Str & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString                    ' 入院      （１．９９９．９９９．９９９．９９９．９９９）
        ' (3) 輸血
        vSql_Str = vSql_Str & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString                    ' 入院      （１．９９９．９９９．９９９．９９９．９９９）

        ' This is the same new token that Sql_Update_Set_01 writes into JISY07011.
        vSql_Str = vSql_Str & ",UPDCHK = '" & gupdchk(0) & "'"

        ' Where句設定
        vSql_Str = vSql_Str & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                              "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                              "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                              "  and   HCD between 300 and 887" & _
                              "   and   DIV = 00"

        ' This table is guarded by its own earlier token, gupdchk(2), so each table can fail its
        ' match independently of the other.
        vSql_Str = vSql_Str & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return vSql_Str

    End Function

    ''' <summary>
    ''' Runs Data_Check on each click of the check button; nothing is saved by this handler.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the form in one ODBC transaction. Validation runs first; then the table update, the
    ''' ClsKousin steps and the recalculation run between BeginTransaction and CommitTransaction.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        'データベース読み込み用
        Dim odbc As New OdbcDbIf

        ' A snapshot of the three tokens taken before anything runs; the Catch block uses it to
        ' restore the session's tokens after a failure.
        Dim vupdchk() As String = {String.Empty, String.Empty, String.Empty}

        '20181016_下書き保存Log用_現状のメソッド名を保存
        Dim trace_method_name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 画面チェック
        If Gamen_Check() = False Then
            ' This return happens before the Try, so no connection has been opened and the
            ' Finally's Disconnect does not run. Gamen_Check has already registered its alert.
            Return
        End If

        ' Copies the entries one by one into a separate array, so later assignments to gupdchk do
        ' not alter the snapshot.
        vupdchk(0) = gupdchk(0)
        vupdchk(1) = gupdchk(1)
        vupdchk(2) = gupdchk(2)

        ' Connect sits inside the Try, so a failed connection also goes through the token restore,
        ' the logging and the alert.
        Try
            'データベース接続開始
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            'トランザクションを開始する
            odbc.BeginTransaction()
            'データベースをアップデート
            Data_Update(odbc)

            ' ClsKousin receives the same OdbcDbIf that holds the open transaction. Its three key
            ' fields are set before its update methods are called.
            Dim ykosin As New ClsKousin(odbc)
            ykosin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ykosin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ykosin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' J06011更51 and J06011更52 run in this order, each with argument 0, after Data_Update
            ' and before Data_Set.
            ykosin.J06011更51(0)
            ykosin.J06011更52(0)

            ' 再計算
            Data_Set(odbc)

            'トランザクションをコミットする
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' Emptying OnClientClick just above is what the back handler tests to choose the
            ' refresh path over the delete path. Button.OnClientClick is kept in view state, so
            ' the empty value survives later postbacks.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception

            ' 更新権の開放
            gupdchk(0) = String.Empty
            ' On failure, the new token in entry 0 is discarded and entries 1 and 2 are put back
            ' from the snapshot. The array is then stored in Session("UpdChk"), the only session
            ' write in this handler.
            gupdchk(1) = vupdchk(1)
            gupdchk(2) = vupdchk(2)
            Session("UpdChk") = gupdchk

            'トランザクションをロールバックする
            odbc.RollbackTransaction()

            ' エラーログ
            Dim client_address As String = System.Web.HttpContext.Current.Request.UserHostAddress
            ' Browser name and version are joined without a separator, e.g. "IE" and "11.0" give
            ' "IE11.0".
            Dim client_browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, client_address, client_browser, guserid, "J06011画", trace_method_name, ex.Source, ex.Message))
            ' The exception message is shown to the user through JMsgBox, which strips quotes and
            ' line breaks so the text fits in the alert's string literal.
            JMsgBox(trace_method_name, ex.Message)

        Finally
            'データベース接続解除
            odbc.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the calculation-formula PDF, whose name carries gﾈﾝﾄﾞ formatted with "yyyy", in a
    ''' pop-up window through Window_Open.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' 計算式表示
        Window_Open("PDF/J060101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the form for the menu. The path depends on the lock flag and on whether OnClientClick
    ''' is empty, which the register handler makes it after a commit.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' With gLock equal to 1 the handler redirects at once. Response.Redirect with one argument
        ' ends the response, so neither the refresh nor the delete below runs.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to JMENU1.aspx; otherwise the page stored in gmenu is
            ' used.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' With OnClientClick empty, ClsJan.JS画 is called with the key, two zeros and the HCD
        ' bounds 300 and 887 that the update SQL also uses. Otherwise the else branch deletes both
        ' tables' rows for this key.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            ' ログ
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１）", "")

        Else
            'データベース読み込み用
            Dim odbc As New OdbcDbIf

            ' The batch holds two semicolon-separated statements, one per table, sent in a single
            ' ExecuteSql5 call. Its WHERE uses DIV = 0 with the year, prefecture and insurer, and
            ' has neither the UPDCHK token nor the HCD range.
            Dim sql As String
            sql = "Delete From JISY07011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 0" & _
                        "  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql = sql & "Delete From JISY07012 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 0" & _
                        "  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' 実績有無表
            If cm.Refer2("実績有無表", "FLG25", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                'データベース接続開始
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                '実績有無をクリアする
                Try
                    ' ExecuteSql5 runs only when cm.Refer2 returns 0 for FLG25 of the matching
                    ' 実績有無表 row. For any other result no connection is opened and nothing is
                    ' deleted, but the cancel log below is still written.
                    odbc.ExecuteSql5(sql, -1)
                    'データベース接続解除
                Finally
                    odbc.Disconnect()
                    ' The connection is closed here even when ExecuteSql5 throws.
                    odbc.Dispose()
                End Try
            End If

            ' ログ
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１）（キャンセル）", "")

        End If


        ' Both branches end here. Reaching this line means gLock was not 1, since that case has
        ' already redirected.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''--------------------------------------------
    ''PDF・Excelより別窓表示(印刷プレビュー画面)
    ''--------------------------------------------
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' pName --> PDFファイル名
        Dim key As Integer = New Random().Next(99999)

        ' A fresh random key from 0 to 99998, zero-padded so that 42 gives "Key00042", keeps this
        ' script from being dropped, because ClientScript ignores a second startup script with the
        ' same type and key. pName and pTitle are inserted into the quoted JavaScript unchanged.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''--------------------------------------------
    'JavaScriptによるアラートメッセージの表示
    ''--------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removing CR, LF, single quotes and double quotes keeps pMsg2 inside the single-quoted
        ' JavaScript literal. pMsg1 is inserted as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The "\n" is a JavaScript escape, so the title and the message appear on separate lines.
        ' Because the key "Mess1" is fixed, only the first call in a request registers an alert
        ' and later calls are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
