' Handles the buttons of a page that edits one keyed row in JISNC11 and one in JISNC11A: checking,
' registering, opening a spec PDF and leaving. Registering builds one UPDATE per table from the
' page's text boxes. It runs them through Data_Update, then the ClsKousin step and Data_Set, all
' inside one ODBC transaction. The gupdchk tokens make each UPDATE touch a row only while its
' UPDCHK still holds the expected value. A successful commit clears the back button's
' OnClientClick, and the back handler later reads it to choose between the registered path and
' deleting the rows as a cancel.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Web.Security.AntiXss
Partial Public Class TALRORA11画
    Inherits System.Web.UI.Page

    '*********************************************************************
    '　機能：UPDATE文作成
    '
    '　機能説明：データテーブルに対するUPDATE文を作成する
    '
    '　備考：
    '*********************************************************************
    Private Function Sql_Update_Set_01() As String
        ' Builds the statement as plain text and runs nothing. The SET list keeps a fixed column
        ' order, and every value comes from the page text box of the same name.
        Dim wSQLCmd As String = "UPDATE JISNC11 SET "
        ' Each value goes through Decimal.Parse under the current culture and back to text. For
        ' example, "1,000" becomes 1000 and is written as "1000", so a thousands separator never
        ' reaches the SQL list. " 12.50 " becomes "12.50", keeping its scale. Empty or non-numeric
        ' text throws FormatException and a value past the Decimal range throws OverflowException,
        ' so no statement is returned at all.
        wSQLCmd &= " J1011 =  " & Decimal.Parse(J1011.Text).ToString()
        wSQLCmd &= ",J1012 =  " & Decimal.Parse(J1012.Text).ToString()
        wSQLCmd &= ",J1013 =  " & Decimal.Parse(J1013.Text).ToString()
        wSQLCmd &= ",J1016 =  " & Decimal.Parse(J1016.Text).ToString()
        wSQLCmd &= ",J1021 =  " & Decimal.Parse(J1021.Text).ToString()
        wSQLCmd &= ",J1022 =  " & Decimal.Parse(J1022.Text).ToString()
        wSQLCmd &= ",J1023 =  " & Decimal.Parse(J1023.Text).ToString()
        wSQLCmd &= ",J1026 =  " & Decimal.Parse(J1026.Text).ToString()
        wSQLCmd &= ",J1032 =  " & Decimal.Parse(J1032.Text).ToString()
        wSQLCmd &= ",J1033 =  " & Decimal.Parse(J1033.Text).ToString()
        wSQLCmd &= ",J1036 =  " & Decimal.Parse(J1036.Text).ToString()
        wSQLCmd &= ",J1041 =  " & Decimal.Parse(J1041.Text).ToString()
        wSQLCmd &= ",J1042 =  " & Decimal.Parse(J1042.Text).ToString()
        wSQLCmd &= ",J1043 =  " & Decimal.Parse(J1043.Text).ToString()
        wSQLCmd &= ",J1046 =  " & Decimal.Parse(J1046.Text).ToString()
        wSQLCmd &= ",J1051 =  " & Decimal.Parse(J1051.Text).ToString()
        wSQLCmd &= ",J1052 =  " & Decimal.Parse(J1052.Text).ToString()
        wSQLCmd &= ",J1053 =  " & Decimal.Parse(J1053.Text).ToString()
        wSQLCmd &= ",J1056 =  " & Decimal.Parse(J1056.Text).ToString()
        wSQLCmd &= ",J1061 =  " & Decimal.Parse(J1061.Text).ToString()
        wSQLCmd &= ",J1062 =  " & Decimal.Parse(J1062.Text).ToString()
        wSQLCmd &= ",J1063 =  " & Decimal.Parse(J1063.Text).ToString()
        wSQLCmd &= ",J1066 =  " & Decimal.Parse(J1066.Text).ToString()
        wSQLCmd &= ",J1081 =  " & Decimal.Parse(J1081.Text).ToString()
        wSQLCmd &= ",J1082 =  " & Decimal.Parse(J1082.Text).ToString()
        wSQLCmd &= ",J1083 =  " & Decimal.Parse(J1083.Text).ToString()
        wSQLCmd &= ",J1086 =  " & Decimal.Parse(J1086.Text).ToString()
        wSQLCmd &= ",J1091 =  " & Decimal.Parse(J1091.Text).ToString()
        wSQLCmd &= ",J1092 =  " & Decimal.Parse(J1092.Text).ToString()
        wSQLCmd &= ",J1093 =  " & Decimal.Parse(J1093.Text).ToString()
        wSQLCmd &= ",J1096 =  " & Decimal.Parse(J1096.Text).ToString()
        wSQLCmd &= ",J2011 =  " & Decimal.Parse(J2011.Text).ToString()
        wSQLCmd &= ",J2012 =  " & Decimal.Parse(J2012.Text).ToString()
        wSQLCmd &= ",J2013 =  " & Decimal.Parse(J2013.Text).ToString()
        wSQLCmd &= ",J2016 =  " & Decimal.Parse(J2016.Text).ToString()
        wSQLCmd &= ",J2021 =  " & Decimal.Parse(J2021.Text).ToString()
        wSQLCmd &= ",J2022 =  " & Decimal.Parse(J2022.Text).ToString()
        wSQLCmd &= ",J2023 =  " & Decimal.Parse(J2023.Text).ToString()
        wSQLCmd &= ",J2026 =  " & Decimal.Parse(J2026.Text).ToString()
        wSQLCmd &= ",J2032 =  " & Decimal.Parse(J2032.Text).ToString()
        wSQLCmd &= ",J2033 =  " & Decimal.Parse(J2033.Text).ToString()
        wSQLCmd &= ",J2036 =  " & Decimal.Parse(J2036.Text).ToString()
        wSQLCmd &= ",J2061 =  " & Decimal.Parse(J2061.Text).ToString()
        wSQLCmd &= ",J2062 =  " & Decimal.Parse(J2062.Text).ToString()
        wSQLCmd &= ",J2063 =  " & Decimal.Parse(J2063.Text).ToString()
        wSQLCmd &= ",J2066 =  " & Decimal.Parse(J2066.Text).ToString()
        wSQLCmd &= ",J2081 =  " & Decimal.Parse(J2081.Text).ToString()
        wSQLCmd &= ",J2082 =  " & Decimal.Parse(J2082.Text).ToString()
        wSQLCmd &= ",J2083 =  " & Decimal.Parse(J2083.Text).ToString()
        wSQLCmd &= ",J2086 =  " & Decimal.Parse(J2086.Text).ToString()
        wSQLCmd &= ",J2091 =  " & Decimal.Parse(J2091.Text).ToString()
        wSQLCmd &= ",J2092 =  " & Decimal.Parse(J2092.Text).ToString()
        wSQLCmd &= ",J2093 =  " & Decimal.Parse(J2093.Text).ToString()
        wSQLCmd &= ",J2096 =  " & Decimal.Parse(J2096.Text).ToString()
        wSQLCmd &= ",J3011 =  " & Decimal.Parse(J3011.Text).ToString()
        wSQLCmd &= ",J3012 =  " & Decimal.Parse(J3012.Text).ToString()
        wSQLCmd &= ",J3013 =  " & Decimal.Parse(J3013.Text).ToString()
        wSQLCmd &= ",J3016 =  " & Decimal.Parse(J3016.Text).ToString()
        wSQLCmd &= ",J3021 =  " & Decimal.Parse(J3021.Text).ToString()
        wSQLCmd &= ",J3022 =  " & Decimal.Parse(J3022.Text).ToString()
        wSQLCmd &= ",J3023 =  " & Decimal.Parse(J3023.Text).ToString()
        wSQLCmd &= ",J3026 =  " & Decimal.Parse(J3026.Text).ToString()
        wSQLCmd &= ",J3032 =  " & Decimal.Parse(J3032.Text).ToString()
        wSQLCmd &= ",J3033 =  " & Decimal.Parse(J3033.Text).ToString()
        wSQLCmd &= ",J3036 =  " & Decimal.Parse(J3036.Text).ToString()
        wSQLCmd &= ",J3061 =  " & Decimal.Parse(J3061.Text).ToString()
        wSQLCmd &= ",J3062 =  " & Decimal.Parse(J3062.Text).ToString()
        wSQLCmd &= ",J3063 =  " & Decimal.Parse(J3063.Text).ToString()
        wSQLCmd &= ",J3066 =  " & Decimal.Parse(J3066.Text).ToString()
        wSQLCmd &= ",J3081 =  " & Decimal.Parse(J3081.Text).ToString()
        wSQLCmd &= ",J3082 =  " & Decimal.Parse(J3082.Text).ToString()
        wSQLCmd &= ",J3083 =  " & Decimal.Parse(J3083.Text).ToString()
        wSQLCmd &= ",J3086 =  " & Decimal.Parse(J3086.Text).ToString()
        wSQLCmd &= ",J3091 =  " & Decimal.Parse(J3091.Text).ToString()
        wSQLCmd &= ",J3092 =  " & Decimal.Parse(J3092.Text).ToString()
        wSQLCmd &= ",J3093 =  " & Decimal.Parse(J3093.Text).ToString()
        wSQLCmd &= ",J3096 =  " & Decimal.Parse(J3096.Text).ToString()
        wSQLCmd &= ",J5011 =  " & Decimal.Parse(J5011.Text).ToString()
        wSQLCmd &= ",J5012 =  " & Decimal.Parse(J5012.Text).ToString()
        wSQLCmd &= ",J5013 =  " & Decimal.Parse(J5013.Text).ToString()
        wSQLCmd &= ",J5016 =  " & Decimal.Parse(J5016.Text).ToString()
        wSQLCmd &= ",J5021 =  " & Decimal.Parse(J5021.Text).ToString()
        wSQLCmd &= ",J5022 =  " & Decimal.Parse(J5022.Text).ToString()
        wSQLCmd &= ",J5023 =  " & Decimal.Parse(J5023.Text).ToString()
        wSQLCmd &= ",J5026 =  " & Decimal.Parse(J5026.Text).ToString()
        wSQLCmd &= ",J5032 =  " & Decimal.Parse(J5032.Text).ToString()
        wSQLCmd &= ",J5033 =  " & Decimal.Parse(J5033.Text).ToString()
        wSQLCmd &= ",J5036 =  " & Decimal.Parse(J5036.Text).ToString()
        wSQLCmd &= ",J5061 =  " & Decimal.Parse(J5061.Text).ToString()
        wSQLCmd &= ",J5062 =  " & Decimal.Parse(J5062.Text).ToString()
        wSQLCmd &= ",J5063 =  " & Decimal.Parse(J5063.Text).ToString()
        wSQLCmd &= ",J5066 =  " & Decimal.Parse(J5066.Text).ToString()
        wSQLCmd &= ",J5081 =  " & Decimal.Parse(J5081.Text).ToString()
        wSQLCmd &= ",J5082 =  " & Decimal.Parse(J5082.Text).ToString()
        wSQLCmd &= ",J5083 =  " & Decimal.Parse(J5083.Text).ToString()
        wSQLCmd &= ",J5086 =  " & Decimal.Parse(J5086.Text).ToString()
        wSQLCmd &= ",J5091 =  " & Decimal.Parse(J5091.Text).ToString()
        wSQLCmd &= ",J5092 =  " & Decimal.Parse(J5092.Text).ToString()
        wSQLCmd &= ",J5093 =  " & Decimal.Parse(J5093.Text).ToString()
        wSQLCmd &= ",J5096 =  " & Decimal.Parse(J5096.Text).ToString()
        wSQLCmd &= ",J4011 =  " & Decimal.Parse(J4011.Text).ToString()
        wSQLCmd &= ",J4012 =  " & Decimal.Parse(J4012.Text).ToString()
        wSQLCmd &= ",J4013 =  " & Decimal.Parse(J4013.Text).ToString()
        wSQLCmd &= ",J4016 =  " & Decimal.Parse(J4016.Text).ToString()
        wSQLCmd &= ",J4021 =  " & Decimal.Parse(J4021.Text).ToString()
        wSQLCmd &= ",J4022 =  " & Decimal.Parse(J4022.Text).ToString()
        wSQLCmd &= ",J4023 =  " & Decimal.Parse(J4023.Text).ToString()
        wSQLCmd &= ",J4026 =  " & Decimal.Parse(J4026.Text).ToString()
        wSQLCmd &= ",J4032 =  " & Decimal.Parse(J4032.Text).ToString()
        wSQLCmd &= ",J4033 =  " & Decimal.Parse(J4033.Text).ToString()
        wSQLCmd &= ",J4036 =  " & Decimal.Parse(J4036.Text).ToString()
        wSQLCmd &= ",J4061 =  " & Decimal.Parse(J4061.Text).ToString()
        wSQLCmd &= ",J4062 =  " & Decimal.Parse(J4062.Text).ToString()
        wSQLCmd &= ",J4063 =  " & Decimal.Parse(J4063.Text).ToString()
        wSQLCmd &= ",J4066 =  " & Decimal.Parse(J4066.Text).ToString()
        wSQLCmd &= ",J4081 =  " & Decimal.Parse(J4081.Text).ToString()
        wSQLCmd &= ",J4082 =  " & Decimal.Parse(J4082.Text).ToString()
        wSQLCmd &= ",J4083 =  " & Decimal.Parse(J4083.Text).ToString()
        wSQLCmd &= ",J4086 =  " & Decimal.Parse(J4086.Text).ToString()
        wSQLCmd &= ",J4091 =  " & Decimal.Parse(J4091.Text).ToString()
        wSQLCmd &= ",J4092 =  " & Decimal.Parse(J4092.Text).ToString()
        wSQLCmd &= ",J4093 =  " & Decimal.Parse(J4093.Text).ToString()
        wSQLCmd &= ",J4096 =  " & Decimal.Parse(J4096.Text).ToString()
        ' Writes the new token gupdchk(0) into UPDCHK in the same statement that changes the data,
        ' so the next save must present this value.
        wSQLCmd &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is NENDO, TCD and HCD. NENDO is quoted and uses the default string conversion of
        ' gﾈﾝﾄﾞ, while TCD and HCD go in as numbers. The literals 001 and 887 are the numbers 1
        ' and 887. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 900, the range test fails and no row changes even though the
        ' key matches.
        wSQLCmd &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' The row is changed only while its stored UPDCHK still equals gupdchk(1). If another save
        ' has replaced the token, the statement affects zero rows instead of overwriting. The
        ' trailing semicolon ends the statement.
        wSQLCmd &= " AND UPDCHK = '" & gupdchk(1) & "';"

        Return wSQLCmd
    End Function
    '******************＊＊＊ＳＱＬ文　ＥＮＤ＊＊＊**********************
    Private Function Sql_Update_Set_02() As String
        ' Same pattern as Sql_Update_Set_01 for JISNC11A with its own column set. It writes the
        ' same new token gupdchk(0), so both tables end up sharing one token value after a save.
        Dim wSQLCmd As String = "UPDATE JISNC11A SET "
        wSQLCmd &= " J1101 =  " & Decimal.Parse(J1101.Text).ToString()
        wSQLCmd &= ",J1102 =  " & Decimal.Parse(J1102.Text).ToString()
        wSQLCmd &= ",J1103 =  " & Decimal.Parse(J1103.Text).ToString()
        wSQLCmd &= ",J1106 =  " & Decimal.Parse(J1106.Text).ToString()
        wSQLCmd &= ",J1111 =  " & Decimal.Parse(J1111.Text).ToString()
        wSQLCmd &= ",J1112 =  " & Decimal.Parse(J1112.Text).ToString()
        wSQLCmd &= ",J1113 =  " & Decimal.Parse(J1113.Text).ToString()
        wSQLCmd &= ",J1116 =  " & Decimal.Parse(J1116.Text).ToString()
        wSQLCmd &= ",J1121 =  " & Decimal.Parse(J1121.Text).ToString()
        wSQLCmd &= ",J1122 =  " & Decimal.Parse(J1122.Text).ToString()
        wSQLCmd &= ",J1123 =  " & Decimal.Parse(J1123.Text).ToString()
        wSQLCmd &= ",J1126 =  " & Decimal.Parse(J1126.Text).ToString()
        wSQLCmd &= ",J1131 =  " & Decimal.Parse(J1131.Text).ToString()
        wSQLCmd &= ",J1132 =  " & Decimal.Parse(J1132.Text).ToString()
        wSQLCmd &= ",J1133 =  " & Decimal.Parse(J1133.Text).ToString()
        wSQLCmd &= ",J1136 =  " & Decimal.Parse(J1136.Text).ToString()
        wSQLCmd &= ",J6011 =  " & Decimal.Parse(J6011.Text).ToString()
        wSQLCmd &= ",J6012 =  " & Decimal.Parse(J6012.Text).ToString()
        wSQLCmd &= ",J6013 =  " & Decimal.Parse(J6013.Text).ToString()
        wSQLCmd &= ",J6016 =  " & Decimal.Parse(J6016.Text).ToString()
        wSQLCmd &= ",J6021 =  " & Decimal.Parse(J6021.Text).ToString()
        wSQLCmd &= ",J6022 =  " & Decimal.Parse(J6022.Text).ToString()
        wSQLCmd &= ",J6023 =  " & Decimal.Parse(J6023.Text).ToString()
        wSQLCmd &= ",J6026 =  " & Decimal.Parse(J6026.Text).ToString()
        wSQLCmd &= ",J6032 =  " & Decimal.Parse(J6032.Text).ToString()
        wSQLCmd &= ",J6033 =  " & Decimal.Parse(J6033.Text).ToString()
        wSQLCmd &= ",J6036 =  " & Decimal.Parse(J6036.Text).ToString()
        wSQLCmd &= ",J6061 =  " & Decimal.Parse(J6061.Text).ToString()
        wSQLCmd &= ",J6062 =  " & Decimal.Parse(J6062.Text).ToString()
        wSQLCmd &= ",J6063 =  " & Decimal.Parse(J6063.Text).ToString()
        wSQLCmd &= ",J6066 =  " & Decimal.Parse(J6066.Text).ToString()
        wSQLCmd &= ",J6081 =  " & Decimal.Parse(J6081.Text).ToString()
        wSQLCmd &= ",J6082 =  " & Decimal.Parse(J6082.Text).ToString()
        wSQLCmd &= ",J6083 =  " & Decimal.Parse(J6083.Text).ToString()
        wSQLCmd &= ",J6086 =  " & Decimal.Parse(J6086.Text).ToString()
        wSQLCmd &= ",J6091 =  " & Decimal.Parse(J6091.Text).ToString()
        wSQLCmd &= ",J6092 =  " & Decimal.Parse(J6092.Text).ToString()
        wSQLCmd &= ",J6093 =  " & Decimal.Parse(J6093.Text).ToString()
        wSQLCmd &= ",J6096 =  " & Decimal.Parse(J6096.Text).ToString()
        wSQLCmd &= ",J7011 =  " & Decimal.Parse(J7011.Text).ToString()
        wSQLCmd &= ",J7012 =  " & Decimal.Parse(J7012.Text).ToString()
        wSQLCmd &= ",J7013 =  " & Decimal.Parse(J7013.Text).ToString()
        wSQLCmd &= ",J7016 =  " & Decimal.Parse(J7016.Text).ToString()
        wSQLCmd &= ",J7021 =  " & Decimal.Parse(J7021.Text).ToString()
        wSQLCmd &= ",J7022 =  " & Decimal.Parse(J7022.Text).ToString()
        wSQLCmd &= ",J7023 =  " & Decimal.Parse(J7023.Text).ToString()
        wSQLCmd &= ",J7026 =  " & Decimal.Parse(J7026.Text).ToString()
        wSQLCmd &= ",J7032 =  " & Decimal.Parse(J7032.Text).ToString()
        wSQLCmd &= ",J7033 =  " & Decimal.Parse(J7033.Text).ToString()
        wSQLCmd &= ",J7036 =  " & Decimal.Parse(J7036.Text).ToString()
        wSQLCmd &= ",J7061 =  " & Decimal.Parse(J7061.Text).ToString()
        wSQLCmd &= ",J7062 =  " & Decimal.Parse(J7062.Text).ToString()
        wSQLCmd &= ",J7063 =  " & Decimal.Parse(J7063.Text).ToString()
        wSQLCmd &= ",J7066 =  " & Decimal.Parse(J7066.Text).ToString()
        wSQLCmd &= ",J7081 =  " & Decimal.Parse(J7081.Text).ToString()
        wSQLCmd &= ",J7082 =  " & Decimal.Parse(J7082.Text).ToString()
        wSQLCmd &= ",J7083 =  " & Decimal.Parse(J7083.Text).ToString()
        wSQLCmd &= ",J7086 =  " & Decimal.Parse(J7086.Text).ToString()
        wSQLCmd &= ",J7091 =  " & Decimal.Parse(J7091.Text).ToString()
        wSQLCmd &= ",J7092 =  " & Decimal.Parse(J7092.Text).ToString()
        wSQLCmd &= ",J7093 =  " & Decimal.Parse(J7093.Text).ToString()
        wSQLCmd &= ",J7096 =  " & Decimal.Parse(J7096.Text).ToString()
        wSQLCmd &= ",UPDCHK = '" & gupdchk(0) & "'"
        wSQLCmd &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 887"
        ' JISNC11A is checked against gupdchk(2), its own expected token, kept apart from
        ' gupdchk(1) so the two tables can hold different values before the save.
        wSQLCmd &= " AND UPDCHK = '" & gupdchk(2) & "';"

        Return wSQLCmd
    End Function
    '******************＊＊＊ＳＱＬ文　ＥＮＤ＊＊＊**********************

    '*********************************************************************
    '　機能：チェックボタン押下処理
    '
    '　機能説明：全ての計算を行い、画面表示する
    '*********************************************************************
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Delegates all calculation and display to Data_Check. This handler writes nothing to the
        ' database.
        Call Data_Check()
    End Sub
    '***************************************************************************
    '　機能：登録ボタン押下処理
    '
    '　機能説明：データをデータベースに登録する
    '
    '　備考：
    '***************************************************************************
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        ' Created before the Try so that the Catch and Finally blocks can roll back and disconnect
        ' the same object.
        Dim bCls As New OdbcDbIf
        ' Holds copies of the three tokens taken before any write, so a failed save can put them
        ' back.
        Dim ExclusionData() As String = {String.Empty, String.Empty, String.Empty}
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' When Gamen_Check rejects the input, the handler returns before connecting, and the
        ' database and tokens stay untouched.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' Copied after the input check and before the transaction, so these are exactly the values
        ' the UPDATE statements compare against.
        ExclusionData(0) = gupdchk(0)
        ExclusionData(1) = gupdchk(1)
        ExclusionData(2) = gupdchk(2)
        Try
            ' Connect sits inside the Try, so a connection failure also goes through the Catch and
            ' Finally blocks.
            Call bCls.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Data_Update, TALRORA11更 and Data_Set share one transaction, so a failure in any of them
            ' rolls back all three.
            Call bCls.BeginTransaction()

            ' Data_Update runs first on the open connection, before any other write in the
            ' transaction.
            Call Data_Update(bCls)
            ' ClsKousin is built on the same bCls, which is why its writes join the open
            ' transaction.
            Dim bClsKousin As New ClsKousin(bCls)

            ' The three key values are copied so that TALRORA11更 works on the same row the UPDATEs
            ' targeted.
            bClsKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            bClsKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            bClsKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            bClsKousin.TALRORA11更(0)

            ' Runs after TALRORA11更 and before the commit, so it reads this transaction's uncommitted
            ' writes.
            Call Data_Set(bCls)

            ' Commit happens only after all three steps succeed, and any exception before this
            ' point skips it. Right after the commit, the back button's OnClientClick is cleared.
            ' Button.OnClientClick is kept in view state, so the back handler can later tell that
            ' this record was registered and must not delete it.
            Call bCls.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' Confirms success with one alert registered under JMsgBox's fixed key.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()
        Catch ex As Exception
            ' The rollback leaves each stored UPDCHK at its old value, so the expected tokens in
            ' slots 1 and 2 are restored for a retry to compare against. Slot 0 is emptied, and
            ' the array is written back to Session so the next postback sees these values.
            gupdchk(0) = String.Empty
            gupdchk(1) = ExclusionData(1)
            gupdchk(2) = ExclusionData(2)
            Session("UpdChk") = gupdchk
            ' Rolls back every write made by Data_Update, TALRORA11更 and Data_Set together.
            Call bCls.RollbackTransaction()

            ' The log line records the client address, browser name and version, user id, page
            ' name, method name and the exception's source and message.
            Dim ClientAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ClientBrowser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ClientAddress, ClientBrowser, guserid, "TALRORA11画", MethodName, ex.Source, ex.Message))

            ' Shows the exception message under the method name. JMsgBox strips quotes and line
            ' breaks from the message first.
            Call JMsgBox(MethodName, ex.Message)

        Finally
            ' Runs on success and on failure, so the connection is released either way.
            Call bCls.Disconnect()
        End Try
    End Sub

    '*********************************************************************
    '　機能：仕様ボタン押下処理
    '
    '　機能説明：仕様PDFを表示する
    '*********************************************************************
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF path is built from the four-digit year of gﾈﾝﾄﾞ, giving "PDF/J0C0001_" plus that
        ' year plus ".pdf", opened in a window named by the second argument.
        Call Window_Open("PDF/J0C0001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '***************************************************************************
    '　機能：戻るボタン押下処理
    '
    '　機能説明：画面を閉じる
    '
    '　備考：
    '***************************************************************************
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, Response.Redirect ends the response at once. Neither branch below
        ' runs, so no rows are deleted and nothing is logged.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means the register handler committed during this page's life, so
        ' the rows are kept.
        If 戻るボタン.OnClientClick = "" Then
            Dim bClsJAN As New ClsJan
            ' Hands the keys and the fixed arguments to ClsJan.JS画 before leaving.
            bClsJAN.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ（１）", "")
        Else
            Dim bCls As New OdbcDbIf
            Dim strSql As String
            ' Two DELETE statements for both tables are joined into one string with the same key.
            ' Unlike the UPDATEs, they carry no HCD range test.
            strSql = "Delete From JISNC11 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSql &= "Delete From JISNC11A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are deleted only when cm.Refer2 returns 0 for FLG04 under the same key.
            ' Otherwise they stay, and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG04", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                bCls.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Both deletes go to the database in a single ExecuteSql5 call.
                    Call bCls.ExecuteSql5(strSql, -1)
                Finally
                    ' Disconnects and disposes even when the delete throws. The exception then
                    ' still leaves the handler and skips the redirect.
                    Call bCls.Disconnect()
                    bCls.Dispose()
                End Try
            End If
            ' Both outcomes of the cancel branch, deleted or kept, are logged under the same
            ' cancel label.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ（１）（キャンセル）", "")
        End If

        ' Falls back to JMENU1.aspx when gmenu is empty. Otherwise it returns to the stored menu
        ' page.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

#Region "subroutine"
    '*********************************************************************
    '　機能：印刷画面を表示する
    '
    '　機能説明：印刷画面表示
    '
    '　備考：
    '*********************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Used only to build a script key that differs between calls, since a repeated key would
        ' make ClientScript ignore the second registration.
        Dim iRnd As Integer

        With New Random()
            ' Next(99999) returns 0 to 99998, and "00000" pads it to five digits. For example, 42
            ' gives the key "Key00042". Two calls in one request can still draw the same number,
            ' and the second window would then not open.
            iRnd = .Next(99999)
        End With

        ' Startup scripts are emitted at the end of the form, so the window opens after the page
        ' has loaded in the browser.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & iRnd.ToString("00000"), _
        "<script type='text/javascript'>" & _
        "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
        "</script>")

    End Sub

    '*********************************************************************
    '　機能：メッセージボックスを表示する
    '
    '　機能説明：メッセージボックスを表示する。
    '　備考：
    '*********************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes carriage returns, line feeds and both quote characters, so the text cannot end
        ' the JavaScript string early. For example, "it's" is shown as "its".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The key "Mess1" is fixed, so only the first message registered in a request is shown and
        ' later ones in the same request are ignored. The "\n" reaches the script as an escape,
        ' putting pMsg1 and pMsg2 on separate lines of the alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
                "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

#End Region

End Class
