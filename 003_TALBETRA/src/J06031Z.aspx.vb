' Runs an ASP.NET input page for the DIV 02 row of table JISY07031, keyed by year (gﾈﾝﾄﾞ),
' prefecture number and insurer number, with nine numbered groups of text and numeric boxes plus
' J22xx totals. Registering first normalises and checks 27 numeric boxes in Gamen_Check. Then,
' inside one ODBC transaction, it runs Data_Update, a ClsKousin call and Data_Set. The UPDATE text
' built here writes a new UPDCHK token and only matches a row whose stored UPDCHK still equals
' gupdchk(1). The back button either just navigates away or, while its OnClientClick is still
' non-empty, first deletes the row.
Imports System.Data.Odbc
Imports System.Data.SqlClient


Partial Public Class J06031Z画
    Inherits System.Web.UI.Page


    '------------------------------------------------------------------------------
    ' 処 理 名：画面入力(登録)確認
    '------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean
        ' The flag records that at least one box failed. focusobj keeps only the first failing
        ' box, so focus lands on the earliest field in check order (J204201, J204701, J204801,
        ' J204202, …).
        Dim エラーFLG As Boolean = False
        Dim focusobj As TextBox = Nothing

        ' Full-width digits and commas are narrowed to half-width first, so Decimal.TryParse accepts
        ' them.
        J204201.Text = StrConv(J204201.Text, VbStrConv.Narrow, 0)
        ' A blank box fails TryParse just like non-numeric text. The box is rewritten to "0", so
        ' after the alert the user sees 0 in every rejected field.
        If Decimal.TryParse(J204201.Text, Nothing) = False Then
            J204201.Text = 0
            ' Later failures leave focusobj alone because the flag is already set; they are still
            ' reset to 0.
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204201
            End If
        Else
            ' A valid value is redisplayed with thousands separators and no decimals. For example,
            ' "１２３４５６７" is narrowed to "1234567" and shown as "1,234,567"; "1234.4" becomes
            ' "1,234"; "0" stays "0".
            J204201.Text = String.Format("{0:###,###,###,##0}", CDec(J204201.Text))
        End If

        J204701.Text = StrConv(J204701.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204701.Text, Nothing) = False Then
            J204701.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204701
            End If
        Else
            J204701.Text = String.Format("{0:###,###,###,##0}", CDec(J204701.Text))
        End If

        J204801.Text = StrConv(J204801.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204801.Text, Nothing) = False Then
            J204801.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204801
            End If
        Else
            J204801.Text = String.Format("{0:###,###,###,##0}", CDec(J204801.Text))
        End If
        ' The same narrow, parse, reset-or-format pattern repeats for the 42xx, 47xx and 48xx
        ' boxes of every group 01 to 09. Adding a box here also changes which field can receive
        ' focus first.
        J204202.Text = StrConv(J204202.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204202.Text, Nothing) = False Then
            J204202.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204202
            End If
        Else
            J204202.Text = String.Format("{0:###,###,###,##0}", CDec(J204202.Text))
        End If

        J204702.Text = StrConv(J204702.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204702.Text, Nothing) = False Then
            J204702.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204702
            End If
        Else
            J204702.Text = String.Format("{0:###,###,###,##0}", CDec(J204702.Text))
        End If

        J204802.Text = StrConv(J204802.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204802.Text, Nothing) = False Then
            J204802.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204802
            End If
        Else
            J204802.Text = String.Format("{0:###,###,###,##0}", CDec(J204802.Text))
        End If

        J204203.Text = StrConv(J204203.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204203.Text, Nothing) = False Then
            J204203.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204203
            End If
        Else
            J204203.Text = String.Format("{0:###,###,###,##0}", CDec(J204203.Text))
        End If

        J204703.Text = StrConv(J204703.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204703.Text, Nothing) = False Then
            J204703.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204703
            End If
        Else
            J204703.Text = String.Format("{0:###,###,###,##0}", CDec(J204703.Text))
        End If

        J204803.Text = StrConv(J204803.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204803.Text, Nothing) = False Then
            J204803.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204803
            End If
        Else
            J204803.Text = String.Format("{0:###,###,###,##0}", CDec(J204803.Text))
        End If

        J204204.Text = StrConv(J204204.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204204.Text, Nothing) = False Then
            J204204.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204204
            End If
        Else
            J204204.Text = String.Format("{0:###,###,###,##0}", CDec(J204204.Text))
        End If

        J204704.Text = StrConv(J204704.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204704.Text, Nothing) = False Then
            J204704.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204704
            End If
        Else
            J204704.Text = String.Format("{0:###,###,###,##0}", CDec(J204704.Text))
        End If

        J204804.Text = StrConv(J204804.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204804.Text, Nothing) = False Then
            J204804.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204804
            End If
        Else
            J204804.Text = String.Format("{0:###,###,###,##0}", CDec(J204804.Text))
        End If

        J204205.Text = StrConv(J204205.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204205.Text, Nothing) = False Then
            J204205.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204205
            End If
        Else
            J204205.Text = String.Format("{0:###,###,###,##0}", CDec(J204205.Text))
        End If

        J204705.Text = StrConv(J204705.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204705.Text, Nothing) = False Then
            J204705.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204705
            End If
        Else
            J204705.Text = String.Format("{0:###,###,###,##0}", CDec(J204705.Text))
        End If

        J204805.Text = StrConv(J204805.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204805.Text, Nothing) = False Then
            J204805.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204805
            End If
        Else
            J204805.Text = String.Format("{0:###,###,###,##0}", CDec(J204805.Text))
        End If

        J204206.Text = StrConv(J204206.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204206.Text, Nothing) = False Then
            J204206.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204206
            End If
        Else
            J204206.Text = String.Format("{0:###,###,###,##0}", CDec(J204206.Text))
        End If

        J204706.Text = StrConv(J204706.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204706.Text, Nothing) = False Then
            J204706.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204706
            End If
        Else
            J204706.Text = String.Format("{0:###,###,###,##0}", CDec(J204706.Text))
        End If

        J204806.Text = StrConv(J204806.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204806.Text, Nothing) = False Then
            J204806.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204806
            End If
        Else
            J204806.Text = String.Format("{0:###,###,###,##0}", CDec(J204806.Text))
        End If

        J204207.Text = StrConv(J204207.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204207.Text, Nothing) = False Then
            J204207.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204207
            End If
        Else
            J204207.Text = String.Format("{0:###,###,###,##0}", CDec(J204207.Text))
        End If

        J204707.Text = StrConv(J204707.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204707.Text, Nothing) = False Then
            J204707.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204707
            End If
        Else
            J204707.Text = String.Format("{0:###,###,###,##0}", CDec(J204707.Text))
        End If

        J204807.Text = StrConv(J204807.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204807.Text, Nothing) = False Then
            J204807.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204807
            End If
        Else
            J204807.Text = String.Format("{0:###,###,###,##0}", CDec(J204807.Text))
        End If

        J204208.Text = StrConv(J204208.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204208.Text, Nothing) = False Then
            J204208.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204208
            End If
        Else
            J204208.Text = String.Format("{0:###,###,###,##0}", CDec(J204208.Text))
        End If

        J204708.Text = StrConv(J204708.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204708.Text, Nothing) = False Then
            J204708.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204708
            End If
        Else
            J204708.Text = String.Format("{0:###,###,###,##0}", CDec(J204708.Text))
        End If

        J204808.Text = StrConv(J204808.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204808.Text, Nothing) = False Then
            J204808.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204808
            End If
        Else
            J204808.Text = String.Format("{0:###,###,###,##0}", CDec(J204808.Text))
        End If

        J204209.Text = StrConv(J204209.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204209.Text, Nothing) = False Then
            J204209.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204209
            End If
        Else
            J204209.Text = String.Format("{0:###,###,###,##0}", CDec(J204209.Text))
        End If

        J204709.Text = StrConv(J204709.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204709.Text, Nothing) = False Then
            J204709.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204709
            End If
        Else
            J204709.Text = String.Format("{0:###,###,###,##0}", CDec(J204709.Text))
        End If

        J204809.Text = StrConv(J204809.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J204809.Text, Nothing) = False Then
            J204809.Text = 0
            If Not エラーFLG Then
                エラーFLG = True
                focusobj = J204809
            End If
        Else
            J204809.Text = String.Format("{0:###,###,###,##0}", CDec(J204809.Text))
        End If

        ' All 27 boxes are processed before this point, so every box is normalised even when the
        ' check fails.
        If エラーFLG Then
            ' メッセージ表示
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' focusobj is never Nothing here, because it is assigned in the same branch that first
            ' sets エラーFLG.
            focusobj.Focus()
            ' The False result tells 登録ボタン_Click to skip the database work entirely.
            Gamen_Check = False
            Exit Function
        End If

        ' True means every checked box now holds a comma-formatted number that Decimal.Parse in
        ' Sql_Update_Set_01 can read back.
        Return True

    End Function

    '------------------------------------------------------------------------------
    ' 処 理 名：SQL文作成（UPDATE）
    '------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String


        ' The statement is built as one string from the current box texts. Text columns go through
        ' cm.SanitizeSQL inside quotes, and numeric columns are emitted as bare numbers.
        Sql_Update_Set_01 = "UPDATE JISY07031 SET "

        ' An empty J0012 or J0021 box is written as SQL null rather than an empty quoted string.
        Sql_Update_Set_01 += " J0012 = " & IIf(J0012.Text = "", "null", "'" & cm.SanitizeSQL(J0012.Text) & "'")
        Sql_Update_Set_01 += ",J0021 = " & IIf(J0021.Text = "", "null", "'" & cm.SanitizeSQL(J0021.Text) & "'")

        ' Each group sets, in order, a quoted text column, a numeric 41xx, a quoted 00xx text,
        ' then the numeric 42xx, 47xx, 48xx, 44xx and 45xx columns.
        Sql_Update_Set_01 += ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        ' Decimal.Parse accepts the separators Gamen_Check added, so "1,234" is written as 1234.
        ' The 41xx, 44xx and 45xx boxes are not checked by Gamen_Check, and non-numeric or blank
        ' text in them makes Decimal.Parse throw FormatException.
        Sql_Update_Set_01 += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString()
        Sql_Update_Set_01 += ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        Sql_Update_Set_01 += ",J204201 =  " & Decimal.Parse(J204201.Text).ToString()
        Sql_Update_Set_01 += ",J204701 =  " & Decimal.Parse(J204701.Text).ToString()
        Sql_Update_Set_01 += ",J204801 =  " & Decimal.Parse(J204801.Text).ToString()
        Sql_Update_Set_01 += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString()
        Sql_Update_Set_01 += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString()

        Sql_Update_Set_01 += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString()
        Sql_Update_Set_01 += ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        Sql_Update_Set_01 += ",J204202 =  " & Decimal.Parse(J204202.Text).ToString()
        Sql_Update_Set_01 += ",J204702 =  " & Decimal.Parse(J204702.Text).ToString()
        Sql_Update_Set_01 += ",J204802 =  " & Decimal.Parse(J204802.Text).ToString()
        Sql_Update_Set_01 += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString()
        Sql_Update_Set_01 += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString()

        Sql_Update_Set_01 += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString()
        Sql_Update_Set_01 += ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        Sql_Update_Set_01 += ",J204203 =  " & Decimal.Parse(J204203.Text).ToString()
        Sql_Update_Set_01 += ",J204703 =  " & Decimal.Parse(J204703.Text).ToString()
        Sql_Update_Set_01 += ",J204803 =  " & Decimal.Parse(J204803.Text).ToString()
        Sql_Update_Set_01 += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString()
        Sql_Update_Set_01 += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString()

        Sql_Update_Set_01 += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString()
        Sql_Update_Set_01 += ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        Sql_Update_Set_01 += ",J204204 =  " & Decimal.Parse(J204204.Text).ToString()
        Sql_Update_Set_01 += ",J204704 =  " & Decimal.Parse(J204704.Text).ToString()
        Sql_Update_Set_01 += ",J204804 =  " & Decimal.Parse(J204804.Text).ToString()
        Sql_Update_Set_01 += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString()
        Sql_Update_Set_01 += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString()

        Sql_Update_Set_01 += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString()
        Sql_Update_Set_01 += ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        Sql_Update_Set_01 += ",J204205 =  " & Decimal.Parse(J204205.Text).ToString()
        Sql_Update_Set_01 += ",J204705 =  " & Decimal.Parse(J204705.Text).ToString()
        Sql_Update_Set_01 += ",J204805 =  " & Decimal.Parse(J204805.Text).ToString()
        Sql_Update_Set_01 += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString()
        Sql_Update_Set_01 += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString()

        Sql_Update_Set_01 += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString()
        Sql_Update_Set_01 += ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        Sql_Update_Set_01 += ",J204206 =  " & Decimal.Parse(J204206.Text).ToString()
        Sql_Update_Set_01 += ",J204706 =  " & Decimal.Parse(J204706.Text).ToString()
        Sql_Update_Set_01 += ",J204806 =  " & Decimal.Parse(J204806.Text).ToString()
        Sql_Update_Set_01 += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString()
        Sql_Update_Set_01 += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString()

        Sql_Update_Set_01 += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString()
        Sql_Update_Set_01 += ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        Sql_Update_Set_01 += ",J204207 =  " & Decimal.Parse(J204207.Text).ToString()
        Sql_Update_Set_01 += ",J204707 =  " & Decimal.Parse(J204707.Text).ToString()
        Sql_Update_Set_01 += ",J204807 =  " & Decimal.Parse(J204807.Text).ToString()
        Sql_Update_Set_01 += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString()
        Sql_Update_Set_01 += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString()

        Sql_Update_Set_01 += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        Sql_Update_Set_01 += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString()
        Sql_Update_Set_01 += ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        Sql_Update_Set_01 += ",J204208 =  " & Decimal.Parse(J204208.Text).ToString()
        Sql_Update_Set_01 += ",J204708 =  " & Decimal.Parse(J204708.Text).ToString()
        Sql_Update_Set_01 += ",J204808 =  " & Decimal.Parse(J204808.Text).ToString()
        Sql_Update_Set_01 += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString()
        Sql_Update_Set_01 += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString()


        Sql_Update_Set_01 += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        Sql_Update_Set_01 += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString()
        Sql_Update_Set_01 += ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        Sql_Update_Set_01 += ",J204209 =  " & Decimal.Parse(J204209.Text).ToString()
        Sql_Update_Set_01 += ",J204709 =  " & Decimal.Parse(J204709.Text).ToString()
        Sql_Update_Set_01 += ",J204809 =  " & Decimal.Parse(J204809.Text).ToString()
        Sql_Update_Set_01 += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString()
        Sql_Update_Set_01 += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString()

        ' The J22xx totals are parsed the same way and are likewise not checked by Gamen_Check.
        Sql_Update_Set_01 += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString()
        Sql_Update_Set_01 += ",J2202 =  " & Decimal.Parse(J2202.Text).ToString()
        Sql_Update_Set_01 += ",J2207 =  " & Decimal.Parse(J2207.Text).ToString()
        Sql_Update_Set_01 += ",J2208 =  " & Decimal.Parse(J2208.Text).ToString()
        Sql_Update_Set_01 += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString()

        ' gupdchk(0) is the token written into the row by this update.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"

        '更新条件 
        Sql_Update_Set_01 += " " _
                           & " where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                           & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                           & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" _
                           & " and  HCD between 300 and 887 " _
                           & " and  DIV = 02"

        ' The WHERE clause restricts the update to the DIV 02 row for this year, prefecture and
        ' insurer, with HCD between 300 and 887. It matches only if the stored UPDCHK equals
        ' gupdchk(1). If another update replaced that token, no row is updated.
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"


    End Function

    ''' <summary>
    ''' Only Data_Check runs here; Gamen_Check is not called on this path, unlike in 登録ボタン_Click.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub
    ''' <summary>
    ''' Registers the screen: validate, then update, run ClsKousin and reload inside one
    ''' transaction. On any exception it rolls back, restores the UPDCHK tokens, logs and shows the
    ''' error.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim ADb As New OdbcDbIf
        ' The three tokens are copied before any database work so the catch block can put
        ' gupdchk(1) and gupdchk(2) back as they were.
        Dim DBUPDCHK() As String = {String.Empty, String.Empty, String.Empty}
        Dim スレッド名 = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Nothing touches the database when a box fails the check; Gamen_Check has already shown
        ' its own alert.
        If Gamen_Check() = True Then
            DBUPDCHK(0) = gupdchk(0)
            DBUPDCHK(1) = gupdchk(1)
            DBUPDCHK(2) = gupdchk(2)
            Try

                ADb.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                ' Data_Update, the ClsKousin call and Data_Set share this transaction, so a
                ' failure in any of them undoes all three.
                ADb.BeginTransaction()

                Call Data_Update(ADb)
                Dim cKS As New ClsKousin(ADb) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                }
                ' The ClsKousin instance works on the same ADb connection and transaction and is
                ' given this page's year, prefecture number and insurer number.
                cKS.J06031Z更51(0)

                '再セット
                Call Data_Set(ADb)


                ' Clearing OnClientClick after the commit switches 戻るボタン_Click to its plain
                ' navigation branch, so leaving the page no longer deletes the registered row.
                ADb.CommitTransaction()
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' gupdchk(0) is emptied and the other two tokens are restored from the snapshot.
                ' The result is saved to Session("UpdChk").
                gupdchk(0) = String.Empty
                gupdchk(1) = DBUPDCHK(1)
                gupdchk(2) = DBUPDCHK(2)
                Session("UpdChk") = gupdchk

                ' Rolling back discards Data_Update and any later steps that ran before the
                ' exception.
                ADb.RollbackTransaction()
                ' The error log line combines client address, browser name and version, user id,
                ' page name, method name, exception source and message through
                ' cm.ErrorLogMessageFormat.
                Dim clientKey As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim brName As String = Request.Browser.Browser & Request.Browser.Version

                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                     clientKey _
                   , brName _
                   , guserid _
                   , "J06031Z画" _
                   , スレッド名 _
                   , ex.Source _
                   , ex.Message))

                ' JMsgBox removes quotes and line breaks from ex.Message, so the text fits in the
                ' alert's JavaScript string.
                JMsgBox(スレッド名, ex.Message)

            Finally
                ' Disconnect runs on both success and failure, after commit or rollback.
                ADb.Disconnect()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the specification PDF for the year, built from the four-digit year of gﾈﾝﾄﾞ. For a
    ''' year formatted as 2023, the path is "PDF/J060301Z_2023.pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Call Window_Open("PDF/J060301Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, Response.Redirect ends the response, so neither branch below runs
        ' and no row is deleted.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick, set by a successful registration, selects plain navigation back
        ' through ClsJan.JS画 with the HCD range 300 to 887.
        If 戻るボタン.OnClientClick = "" Then
            Dim cJAN As New ClsJan
            '前画面に遷移
            Call cJAN.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            ' Each exit path writes a usage log. This one records a normal exit; the cancel branch
            ' records the same screen with a cancel suffix.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－３（１）続紙", "")

        Else

            ' This is the cancel path, reached while OnClientClick is still non-empty.
            Dim ADb As New OdbcDbIf
            Dim sql As String
            ' Unlike the UPDATE, this DELETE has no HCD range and no UPDCHK condition. It removes
            ' every DIV 02 row for this year, prefecture and insurer.
            sql = "Delete From JISY07031 " _
            & "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 02 " _
            & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when cm.Refer2 returns 0 for FLG218 in 実績有無表 for this year,
            ' prefecture and insurer. For any other result, the row is kept and only the cancel
            ' log is written.
            If cm.Refer2("実績有無表", "FLG218", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then

                ADb.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

                Try
                    ' The delete runs on its own connection without a transaction. The connection
                    ' is closed and disposed even if ExecuteSql5 throws.
                    ADb.ExecuteSql5(sql, -1)
                Finally
                    ADb.Disconnect()
                    ADb.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－３（１）続紙（キャンセル）", "")

        End If

        ' Both branches end with the same redirect: to JMENU1.aspx when gmenu is empty, otherwise
        ' to gmenu.
        If gmenu = "" Then

            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '------------------------------------------------------------------------------
    '   Window Open
    '------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A random five-digit key lets more than one window script be registered in a request.
        ' RegisterStartupScript ignores a second script with the same type and key.
        Dim rc As Integer = (New Random).Next(99999)
        ' pName and pTitle are inserted unescaped into the window.open call as its URL and window
        ' name.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rc.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub


    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote characters are removed so pMsg2 cannot end
        ' the single-quoted JavaScript string early. pMsg1 is used as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first message registered in a request is sent. The
        ' "\n" becomes a line break inside the alert, between pMsg1 and pMsg2.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
