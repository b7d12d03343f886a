' Holds the data-entry page for five related tables (JISKT22 and JISKT222 to JISKT225), keyed by
' the year value gﾈﾝﾄﾞ and the numbers gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Five private builders each
' turn one block of text boxes into a single UPDATE statement. Each statement writes the new
' UPDCHK value gupdchk(0) and only matches a row whose UPDCHK still equals that builder's own
' slot, gupdchk(1) to gupdchk(5). The register button runs Gamen_Check and then Data_Update, and
' only when both return True does it clear the back button's OnClientClick. The back handler tests
' that property to choose between calling ClsBan.JT2画 and deleting the key's rows from all five
' tables, then leaves the page. The key values and gupdchk are shared by the builders and the back
' handler, so they must be set before either runs.
Partial Public Class JT022画63
    Inherits System.Web.UI.Page


    'Update文SET句作成
    Private Function Sql_Update_Set_01() As String
        ' Builds the statement for JISKT22 from 24 text boxes, three per row number from 18 to 25.
        ' Every Decimal.Parse throws on empty or non-numeric text, so a single blank box makes
        ' this method throw instead of returning a statement. The numeric values are concatenated
        ' into the SQL as text, with no quotes around them.
        Dim sql_wk As String                  'Sql作業用
        '----------------------------------------------------
        'UPDATE文 SET 句作成
        sql_wk = "UPDATE JISKT22 SET "

        ' Each control name maps to a column name by padding its three-digit number to four
        ' digits, so J181 feeds J0181. A box holding "1,234" parses to 1234 under the default
        ' number style and is written as 1234. A box holding "12.50" keeps its scale and is
        ' written as 12.50.
        sql_wk = sql_wk & " J0181 =  " & Decimal.Parse(J181.Text).ToString
        sql_wk = sql_wk & ",J0182 =  " & Decimal.Parse(J182.Text).ToString
        sql_wk = sql_wk & ",J0183 =  " & Decimal.Parse(J183.Text).ToString
        sql_wk = sql_wk & ",J0191 =  " & Decimal.Parse(J191.Text).ToString
        sql_wk = sql_wk & ",J0192 =  " & Decimal.Parse(J192.Text).ToString
        sql_wk = sql_wk & ",J0193 =  " & Decimal.Parse(J193.Text).ToString
        sql_wk = sql_wk & ",J0201 =  " & Decimal.Parse(J201.Text).ToString
        sql_wk = sql_wk & ",J0202 =  " & Decimal.Parse(J202.Text).ToString
        sql_wk = sql_wk & ",J0203 =  " & Decimal.Parse(J203.Text).ToString
        sql_wk = sql_wk & ",J0211 =  " & Decimal.Parse(J211.Text).ToString
        sql_wk = sql_wk & ",J0212 =  " & Decimal.Parse(J212.Text).ToString
        sql_wk = sql_wk & ",J0213 =  " & Decimal.Parse(J213.Text).ToString
        sql_wk = sql_wk & ",J0221 =  " & Decimal.Parse(J221.Text).ToString
        sql_wk = sql_wk & ",J0222 =  " & Decimal.Parse(J222.Text).ToString
        sql_wk = sql_wk & ",J0223 =  " & Decimal.Parse(J223.Text).ToString
        sql_wk = sql_wk & ",J0231 =  " & Decimal.Parse(J231.Text).ToString
        sql_wk = sql_wk & ",J0232 =  " & Decimal.Parse(J232.Text).ToString
        sql_wk = sql_wk & ",J0233 =  " & Decimal.Parse(J233.Text).ToString
        sql_wk = sql_wk & ",J0241 =  " & Decimal.Parse(J241.Text).ToString
        sql_wk = sql_wk & ",J0242 =  " & Decimal.Parse(J242.Text).ToString
        sql_wk = sql_wk & ",J0243 =  " & Decimal.Parse(J243.Text).ToString
        sql_wk = sql_wk & ",J0251 =  " & Decimal.Parse(J251.Text).ToString
        sql_wk = sql_wk & ",J0252 =  " & Decimal.Parse(J252.Text).ToString
        sql_wk = sql_wk & ",J0253 =  " & Decimal.Parse(J253.Text).ToString
        ' Every builder stamps the same new UPDCHK value, gupdchk(0), so a later save has to
        ' compare against that value.
        sql_wk = sql_wk & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are written unquoted as numbers.
        sql_wk = sql_wk & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql_wk = sql_wk & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_wk = sql_wk & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The UPDCHK test means the row is updated only when its stored stamp still equals
        ' gupdchk(1). If the stamp was changed by another save, the statement matches zero rows
        ' rather than failing. The trailing semicolon lets this statement be joined with others
        ' into one batch.
        sql_wk = sql_wk & " AND UPDCHK = '" & gupdchk(1) & "';"
        '----------------------------------------------------------------------------
        Return sql_wk
        '----------------------------------------------------------------------------
    End Function

    'Update文SET句作成
    Private Function Sql_Update_Set_02() As String
        ' Builds the statement for JISKT222 from 48 boxes: row numbers 76 to 83, followed by 309
        ' to 316, three boxes each. Blank or non-numeric text throws exactly as in the first
        ' builder.
        Dim sql_wk As String                  'Sql作業用
        '----------------------------------------------------
        'UPDATE文 SET 句作成
        sql_wk = "UPDATE JISKT222 SET "

        sql_wk = sql_wk & " J0761 =  " & Decimal.Parse(J761.Text).ToString
        sql_wk = sql_wk & ",J0762 =  " & Decimal.Parse(J762.Text).ToString
        sql_wk = sql_wk & ",J0763 =  " & Decimal.Parse(J763.Text).ToString
        sql_wk = sql_wk & ",J0771 =  " & Decimal.Parse(J771.Text).ToString
        sql_wk = sql_wk & ",J0772 =  " & Decimal.Parse(J772.Text).ToString
        sql_wk = sql_wk & ",J0773 =  " & Decimal.Parse(J773.Text).ToString
        sql_wk = sql_wk & ",J0781 =  " & Decimal.Parse(J781.Text).ToString
        sql_wk = sql_wk & ",J0782 =  " & Decimal.Parse(J782.Text).ToString
        sql_wk = sql_wk & ",J0783 =  " & Decimal.Parse(J783.Text).ToString
        sql_wk = sql_wk & ",J0791 =  " & Decimal.Parse(J791.Text).ToString
        sql_wk = sql_wk & ",J0792 =  " & Decimal.Parse(J792.Text).ToString
        sql_wk = sql_wk & ",J0793 =  " & Decimal.Parse(J793.Text).ToString
        sql_wk = sql_wk & ",J0801 =  " & Decimal.Parse(J801.Text).ToString
        sql_wk = sql_wk & ",J0802 =  " & Decimal.Parse(J802.Text).ToString
        sql_wk = sql_wk & ",J0803 =  " & Decimal.Parse(J803.Text).ToString
        sql_wk = sql_wk & ",J0811 =  " & Decimal.Parse(J811.Text).ToString
        sql_wk = sql_wk & ",J0812 =  " & Decimal.Parse(J812.Text).ToString
        sql_wk = sql_wk & ",J0813 =  " & Decimal.Parse(J813.Text).ToString
        sql_wk = sql_wk & ",J0821 =  " & Decimal.Parse(J821.Text).ToString
        sql_wk = sql_wk & ",J0822 =  " & Decimal.Parse(J822.Text).ToString
        sql_wk = sql_wk & ",J0823 =  " & Decimal.Parse(J823.Text).ToString
        sql_wk = sql_wk & ",J0831 =  " & Decimal.Parse(J831.Text).ToString
        sql_wk = sql_wk & ",J0832 =  " & Decimal.Parse(J832.Text).ToString
        sql_wk = sql_wk & ",J0833 =  " & Decimal.Parse(J833.Text).ToString
        ' Four-digit control numbers map to a column of the same name with no padding, so J3091
        ' feeds J3091.
        sql_wk = sql_wk & ",J3091 =  " & Decimal.Parse(J3091.Text).ToString
        sql_wk = sql_wk & ",J3092 =  " & Decimal.Parse(J3092.Text).ToString
        sql_wk = sql_wk & ",J3093 =  " & Decimal.Parse(J3093.Text).ToString
        sql_wk = sql_wk & ",J3101 =  " & Decimal.Parse(J3101.Text).ToString
        sql_wk = sql_wk & ",J3102 =  " & Decimal.Parse(J3102.Text).ToString
        sql_wk = sql_wk & ",J3103 =  " & Decimal.Parse(J3103.Text).ToString
        sql_wk = sql_wk & ",J3111 =  " & Decimal.Parse(J3111.Text).ToString
        sql_wk = sql_wk & ",J3112 =  " & Decimal.Parse(J3112.Text).ToString
        sql_wk = sql_wk & ",J3113 =  " & Decimal.Parse(J3113.Text).ToString
        sql_wk = sql_wk & ",J3121 =  " & Decimal.Parse(J3121.Text).ToString
        sql_wk = sql_wk & ",J3122 =  " & Decimal.Parse(J3122.Text).ToString
        sql_wk = sql_wk & ",J3123 =  " & Decimal.Parse(J3123.Text).ToString
        sql_wk = sql_wk & ",J3131 =  " & Decimal.Parse(J3131.Text).ToString
        sql_wk = sql_wk & ",J3132 =  " & Decimal.Parse(J3132.Text).ToString
        sql_wk = sql_wk & ",J3133 =  " & Decimal.Parse(J3133.Text).ToString
        sql_wk = sql_wk & ",J3141 =  " & Decimal.Parse(J3141.Text).ToString
        sql_wk = sql_wk & ",J3142 =  " & Decimal.Parse(J3142.Text).ToString
        sql_wk = sql_wk & ",J3143 =  " & Decimal.Parse(J3143.Text).ToString
        sql_wk = sql_wk & ",J3151 =  " & Decimal.Parse(J3151.Text).ToString
        sql_wk = sql_wk & ",J3152 =  " & Decimal.Parse(J3152.Text).ToString
        sql_wk = sql_wk & ",J3153 =  " & Decimal.Parse(J3153.Text).ToString
        sql_wk = sql_wk & ",J3161 =  " & Decimal.Parse(J3161.Text).ToString
        sql_wk = sql_wk & ",J3162 =  " & Decimal.Parse(J3162.Text).ToString
        sql_wk = sql_wk & ",J3163 =  " & Decimal.Parse(J3163.Text).ToString
        sql_wk = sql_wk & ",UPDCHK = '" & gupdchk(0) & "'"
        sql_wk = sql_wk & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql_wk = sql_wk & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_wk = sql_wk & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' This table's stamp is checked against slot 2 of gupdchk.
        sql_wk = sql_wk & " AND UPDCHK = '" & gupdchk(2) & "';"
        '----------------------------------------------------------------------------
        Return sql_wk
        '----------------------------------------------------------------------------
    End Function

    'Update文SET句作成
    Private Function Sql_Update_Set_03() As String
        ' Builds the statement for JISKT223 from 48 boxes: row numbers 84 to 91, followed by 109
        ' to 116, three boxes each.
        Dim sql_wk As String                  'Sql作業用
        '----------------------------------------------------
        'UPDATE文 SET 句作成
        sql_wk = "UPDATE JISKT223 SET "

        sql_wk = sql_wk & " J0841 =  " & Decimal.Parse(J841.Text).ToString
        sql_wk = sql_wk & ",J0842 =  " & Decimal.Parse(J842.Text).ToString
        sql_wk = sql_wk & ",J0843 =  " & Decimal.Parse(J843.Text).ToString
        sql_wk = sql_wk & ",J0851 =  " & Decimal.Parse(J851.Text).ToString
        sql_wk = sql_wk & ",J0852 =  " & Decimal.Parse(J852.Text).ToString
        sql_wk = sql_wk & ",J0853 =  " & Decimal.Parse(J853.Text).ToString
        sql_wk = sql_wk & ",J0861 =  " & Decimal.Parse(J861.Text).ToString
        sql_wk = sql_wk & ",J0862 =  " & Decimal.Parse(J862.Text).ToString
        sql_wk = sql_wk & ",J0863 =  " & Decimal.Parse(J863.Text).ToString
        sql_wk = sql_wk & ",J0871 =  " & Decimal.Parse(J871.Text).ToString
        sql_wk = sql_wk & ",J0872 =  " & Decimal.Parse(J872.Text).ToString
        sql_wk = sql_wk & ",J0873 =  " & Decimal.Parse(J873.Text).ToString
        sql_wk = sql_wk & ",J0881 =  " & Decimal.Parse(J881.Text).ToString
        sql_wk = sql_wk & ",J0882 =  " & Decimal.Parse(J882.Text).ToString
        sql_wk = sql_wk & ",J0883 =  " & Decimal.Parse(J883.Text).ToString
        sql_wk = sql_wk & ",J0891 =  " & Decimal.Parse(J891.Text).ToString
        sql_wk = sql_wk & ",J0892 =  " & Decimal.Parse(J892.Text).ToString
        sql_wk = sql_wk & ",J0893 =  " & Decimal.Parse(J893.Text).ToString
        sql_wk = sql_wk & ",J0901 =  " & Decimal.Parse(J901.Text).ToString
        sql_wk = sql_wk & ",J0902 =  " & Decimal.Parse(J902.Text).ToString
        sql_wk = sql_wk & ",J0903 =  " & Decimal.Parse(J903.Text).ToString
        sql_wk = sql_wk & ",J0911 =  " & Decimal.Parse(J911.Text).ToString
        sql_wk = sql_wk & ",J0912 =  " & Decimal.Parse(J912.Text).ToString
        sql_wk = sql_wk & ",J0913 =  " & Decimal.Parse(J913.Text).ToString
        ' From here the control numbers already have four digits, so J1091 feeds J1091 unchanged.
        sql_wk = sql_wk & ",J1091 =  " & Decimal.Parse(J1091.Text).ToString
        sql_wk = sql_wk & ",J1092 =  " & Decimal.Parse(J1092.Text).ToString
        sql_wk = sql_wk & ",J1093 =  " & Decimal.Parse(J1093.Text).ToString
        sql_wk = sql_wk & ",J1101 =  " & Decimal.Parse(J1101.Text).ToString
        sql_wk = sql_wk & ",J1102 =  " & Decimal.Parse(J1102.Text).ToString
        sql_wk = sql_wk & ",J1103 =  " & Decimal.Parse(J1103.Text).ToString
        sql_wk = sql_wk & ",J1111 =  " & Decimal.Parse(J1111.Text).ToString
        sql_wk = sql_wk & ",J1112 =  " & Decimal.Parse(J1112.Text).ToString
        sql_wk = sql_wk & ",J1113 =  " & Decimal.Parse(J1113.Text).ToString
        sql_wk = sql_wk & ",J1121 =  " & Decimal.Parse(J1121.Text).ToString
        sql_wk = sql_wk & ",J1122 =  " & Decimal.Parse(J1122.Text).ToString
        sql_wk = sql_wk & ",J1123 =  " & Decimal.Parse(J1123.Text).ToString
        sql_wk = sql_wk & ",J1131 =  " & Decimal.Parse(J1131.Text).ToString
        sql_wk = sql_wk & ",J1132 =  " & Decimal.Parse(J1132.Text).ToString
        sql_wk = sql_wk & ",J1133 =  " & Decimal.Parse(J1133.Text).ToString
        sql_wk = sql_wk & ",J1141 =  " & Decimal.Parse(J1141.Text).ToString
        sql_wk = sql_wk & ",J1142 =  " & Decimal.Parse(J1142.Text).ToString
        sql_wk = sql_wk & ",J1143 =  " & Decimal.Parse(J1143.Text).ToString
        sql_wk = sql_wk & ",J1151 =  " & Decimal.Parse(J1151.Text).ToString
        sql_wk = sql_wk & ",J1152 =  " & Decimal.Parse(J1152.Text).ToString
        sql_wk = sql_wk & ",J1153 =  " & Decimal.Parse(J1153.Text).ToString
        sql_wk = sql_wk & ",J1161 =  " & Decimal.Parse(J1161.Text).ToString
        sql_wk = sql_wk & ",J1162 =  " & Decimal.Parse(J1162.Text).ToString
        sql_wk = sql_wk & ",J1163 =  " & Decimal.Parse(J1163.Text).ToString
        sql_wk = sql_wk & ",UPDCHK = '" & gupdchk(0) & "'"
        sql_wk = sql_wk & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql_wk = sql_wk & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_wk = sql_wk & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' This table's stamp is checked against slot 3 of gupdchk.
        sql_wk = sql_wk & " AND UPDCHK = '" & gupdchk(3) & "';"
        '----------------------------------------------------------------------------
        Return sql_wk
        '----------------------------------------------------------------------------
    End Function

    'Update文SET句作成
    Private Function Sql_Update_Set_04() As String
        ' Builds the statement for JISKT224 from 24 boxes, with row numbers 92 to 99 and three
        ' boxes each.
        Dim sql_wk As String                  'Sql作業用
        '----------------------------------------------------
        'UPDATE文 SET 句作成
        sql_wk = "UPDATE JISKT224 SET "

        sql_wk = sql_wk & " J0921 =  " & Decimal.Parse(J921.Text).ToString
        sql_wk = sql_wk & ",J0922 =  " & Decimal.Parse(J922.Text).ToString
        sql_wk = sql_wk & ",J0923 =  " & Decimal.Parse(J923.Text).ToString
        sql_wk = sql_wk & ",J0931 =  " & Decimal.Parse(J931.Text).ToString
        sql_wk = sql_wk & ",J0932 =  " & Decimal.Parse(J932.Text).ToString
        sql_wk = sql_wk & ",J0933 =  " & Decimal.Parse(J933.Text).ToString
        sql_wk = sql_wk & ",J0941 =  " & Decimal.Parse(J941.Text).ToString
        sql_wk = sql_wk & ",J0942 =  " & Decimal.Parse(J942.Text).ToString
        sql_wk = sql_wk & ",J0943 =  " & Decimal.Parse(J943.Text).ToString
        sql_wk = sql_wk & ",J0951 =  " & Decimal.Parse(J951.Text).ToString
        sql_wk = sql_wk & ",J0952 =  " & Decimal.Parse(J952.Text).ToString
        sql_wk = sql_wk & ",J0953 =  " & Decimal.Parse(J953.Text).ToString
        sql_wk = sql_wk & ",J0961 =  " & Decimal.Parse(J961.Text).ToString
        sql_wk = sql_wk & ",J0962 =  " & Decimal.Parse(J962.Text).ToString
        sql_wk = sql_wk & ",J0963 =  " & Decimal.Parse(J963.Text).ToString
        sql_wk = sql_wk & ",J0971 =  " & Decimal.Parse(J971.Text).ToString
        sql_wk = sql_wk & ",J0972 =  " & Decimal.Parse(J972.Text).ToString
        sql_wk = sql_wk & ",J0973 =  " & Decimal.Parse(J973.Text).ToString
        sql_wk = sql_wk & ",J0981 =  " & Decimal.Parse(J981.Text).ToString
        sql_wk = sql_wk & ",J0982 =  " & Decimal.Parse(J982.Text).ToString
        sql_wk = sql_wk & ",J0983 =  " & Decimal.Parse(J983.Text).ToString
        sql_wk = sql_wk & ",J0991 =  " & Decimal.Parse(J991.Text).ToString
        sql_wk = sql_wk & ",J0992 =  " & Decimal.Parse(J992.Text).ToString
        sql_wk = sql_wk & ",J0993 =  " & Decimal.Parse(J993.Text).ToString
        sql_wk = sql_wk & ",UPDCHK = '" & gupdchk(0) & "'"
        sql_wk = sql_wk & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql_wk = sql_wk & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_wk = sql_wk & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' This table's stamp is checked against slot 4 of gupdchk.
        sql_wk = sql_wk & " AND UPDCHK = '" & gupdchk(4) & "';"
        '----------------------------------------------------------------------------
        Return sql_wk
        '----------------------------------------------------------------------------
    End Function

    'Update文SET句作成
    Private Function Sql_Update_Set_05() As String
        ' Builds the statement for JISKT225 from 24 boxes, with row numbers 209 to 216 and three
        ' boxes each.
        Dim sql_wk As String                  'Sql作業用
        '----------------------------------------------------
        'UPDATE文 SET 句作成
        sql_wk = "UPDATE JISKT225 SET "

        sql_wk = sql_wk & " J2091 =  " & Decimal.Parse(J2091.Text).ToString
        sql_wk = sql_wk & ",J2092 =  " & Decimal.Parse(J2092.Text).ToString
        sql_wk = sql_wk & ",J2093 =  " & Decimal.Parse(J2093.Text).ToString
        sql_wk = sql_wk & ",J2101 =  " & Decimal.Parse(J2101.Text).ToString
        sql_wk = sql_wk & ",J2102 =  " & Decimal.Parse(J2102.Text).ToString
        sql_wk = sql_wk & ",J2103 =  " & Decimal.Parse(J2103.Text).ToString
        sql_wk = sql_wk & ",J2111 =  " & Decimal.Parse(J2111.Text).ToString
        sql_wk = sql_wk & ",J2112 =  " & Decimal.Parse(J2112.Text).ToString
        sql_wk = sql_wk & ",J2113 =  " & Decimal.Parse(J2113.Text).ToString
        sql_wk = sql_wk & ",J2121 =  " & Decimal.Parse(J2121.Text).ToString
        sql_wk = sql_wk & ",J2122 =  " & Decimal.Parse(J2122.Text).ToString
        sql_wk = sql_wk & ",J2123 =  " & Decimal.Parse(J2123.Text).ToString
        sql_wk = sql_wk & ",J2131 =  " & Decimal.Parse(J2131.Text).ToString
        sql_wk = sql_wk & ",J2132 =  " & Decimal.Parse(J2132.Text).ToString
        sql_wk = sql_wk & ",J2133 =  " & Decimal.Parse(J2133.Text).ToString
        sql_wk = sql_wk & ",J2141 =  " & Decimal.Parse(J2141.Text).ToString
        sql_wk = sql_wk & ",J2142 =  " & Decimal.Parse(J2142.Text).ToString
        sql_wk = sql_wk & ",J2143 =  " & Decimal.Parse(J2143.Text).ToString
        sql_wk = sql_wk & ",J2151 =  " & Decimal.Parse(J2151.Text).ToString
        sql_wk = sql_wk & ",J2152 =  " & Decimal.Parse(J2152.Text).ToString
        sql_wk = sql_wk & ",J2153 =  " & Decimal.Parse(J2153.Text).ToString
        sql_wk = sql_wk & ",J2161 =  " & Decimal.Parse(J2161.Text).ToString
        sql_wk = sql_wk & ",J2162 =  " & Decimal.Parse(J2162.Text).ToString
        sql_wk = sql_wk & ",J2163 =  " & Decimal.Parse(J2163.Text).ToString
        sql_wk = sql_wk & ",UPDCHK = '" & gupdchk(0) & "'"
        sql_wk = sql_wk & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql_wk = sql_wk & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql_wk = sql_wk & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' This table's stamp is checked against slot 5 of gupdchk.
        sql_wk = sql_wk & " AND UPDCHK = '" & gupdchk(5) & "';"
        '----------------------------------------------------------------------------
        Return sql_wk
        '----------------------------------------------------------------------------
    End Function

    '確認方法ボタン押下時処理
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        'データチェック処理
        Call Data_Check()

    End Sub

    ''' <summary>
    ''' Saves the page's input, and on success changes how the back button behaves on its next
    ''' click.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' The order matters: Data_Update is reached only when Gamen_Check returns True, and a
        ' False from either stops the handler before the back button is changed.
        If Gamen_Check() = False Then Exit Sub
        If Data_Update() = False Then Exit Sub

        ' An empty OnClientClick is the value the back handler tests to take its non-delete
        ' branch. Clearing it here, after a successful save, keeps the saved rows from being
        ' deleted on the way out.
        Me.戻るボタン.OnClientClick = ""

        ' JMsgBox registers its script under a fixed key, so only the first message registered in
        ' a request is shown.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")


        ' Moves focus to the back button once the save has succeeded.
        Me.戻るボタン.Focus()


    End Sub

    '仕様ボタン
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the page's PDF in a separate browser window through a startup script.
        Window_Open("PDF/JT022画63.pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page, choosing first between finishing the input and removing the key's rows from
    ''' all five tables.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When gLock is 1, the handler redirects at once. Response.Redirect with one argument ends
        ' the response, so neither branch below runs and no row is deleted.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to the fixed menu page; otherwise gmenu is used as the
            ' target URL.
            If gmenu = "" Then
                Response.Redirect("B2MENU61.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        'キャンセルの場合でもボタンOnClientClickは空なので
        If Me.戻るボタン.OnClientClick = "" Then
            ' This branch runs whenever OnClientClick is empty, which includes the state left
            ' after a successful save.
            Dim clsBan As New ClsBan
            'JT2画切り替え（各入力セット初期起動７）
            '第3種：別添２－２（３）の入力済みで更新F・ﾁｪｯｸF を 1 に（メニューの一括チェックの条件）
            Call clsBan.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, 0, 300, 887)
            'ログ機能追加
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２－２（３）（実績報告）", "")
        Else
            ' The other branch builds one batch that deletes the current key's rows from JISKT22
            ' and JISKT222 to JISKT225.
            Dim osql As New OdbcDbIf                        'データベース操作クラス
            Dim sql As String                               'SQL作業用
            ' Each statement ends with a semicolon, so the five deletes run as a single batch in
            ' one ExecuteSql5 call.
            sql = "Delete From JISKT22 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" '2014/06/18　保険者追加
            sql = sql & "Delete From JISKT222 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" '2014/06/18　保険者追加
            sql = sql & "Delete From JISKT223 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" '2014/06/18　保険者追加
            sql = sql & "Delete From JISKT224 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" '2014/06/18　保険者追加
            sql = sql & "Delete From JISKT225 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";" '2014/06/18　保険者追加
            ' The deletes run only when pm.gB22 is 0. In every case, the cancel log entry below is
            ' still written.
            If pm.gB22 = 0 Then
                osql.Connect("kokuho", "kokuho", "kokuho", -1)      'データベース接続文字列
                ' The Try covers only the execution step. Disconnect and Dispose in the Finally
                ' run even when the delete batch throws, and the exception then still stops the
                ' handler before it can log or redirect.
                Try
                    osql.ExecuteSql5(sql, -1) 'Delete実行
                Finally
                    osql.Disconnect()
                    osql.Dispose()
                End Try
            End If
            'ログ機能追加
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２－２（３）（実績報告）（キャンセル）", "")
        End If

        ' Both branches end here, sending the user to gmenu or to the default menu page.
        If gmenu = "" Then
            Response.Redirect("B2MENU61.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a 900 by 750 window with scrollbars, titled
    ''' pTitle.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")

        Dim rnd As New Random()
        ' Next(99999) returns a value from 0 to 99998, and the key is padded to five digits, so 42
        ' becomes "Key00042". A fresh key lets several windows be registered in one request,
        ' because a registration under a type and key already used is ignored.
        Dim rno As Integer = rnd.Next(99999)
        ' pName and pTitle are placed inside single-quoted JavaScript strings as given.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rno.ToString("00000"), "<script type='text/javascript'>" & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' Shows a browser alert with pMsg1 on the first line and pMsg2 on the second.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removing carriage returns, line feeds and both quote characters keeps pMsg2 from ending
        ' the single-quoted JavaScript literal or breaking it across lines. For example, "It's
        ' done" is shown as "Its done".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The "\n" in this VB string is a literal backslash followed by n, which JavaScript reads
        ' as a line break inside the alert text. The fixed key "Mess1" means a second call in the
        ' same request is ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub


End Class
