' Builds the text of one SQL query that reads header columns from JISY07011 together with the
' matching item columns from JISY07012 for this page. The three class fields supply the key
' values. Sql_Select_Set reads them and writes them straight into the query text, so they must be
' assigned before it is called, and the query reflects whatever they hold at that moment. Rows are
' joined on NENDO, TCD, HCD and DIV, then narrowed to DIV 12 and an HCD between 300 and 887. The
' method only returns the string and does not touch a database itself.
Partial Public Class J060114画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Key value compared with tb1.TCD. It is concatenated as a bare number, so a value of 13
    ''' yields the text tb1.TCD = 13. Until it is assigned it holds 0, and the query would then ask
    ''' for TCD 0.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Key value compared with tb1.HCD. The same WHERE clause also applies the fixed range 300 to
    ''' 887. Any value outside that range, including the default 0, therefore makes the query return
    ''' no rows.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Year key compared with tb1.NENDO. It is placed inside single quotes after VB's
    ''' Date-to-String conversion, so the literal follows the current culture's date format and
    ''' includes any time part other than midnight. An unassigned field holds 1 January of year 1.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date

    ''' <summary>
    ''' Select文設定処理
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The statement is assembled by appending to strSQL in four stages: column list, FROM with
        ' join, WHERE, then terminator. The empty start value is replaced at once by the first
        ' stage, so the order of these stages is what keeps the SQL valid.
        Dim strSQL As String = ""

        ' Every column is given an alias carrying its table prefix, tb1_ or tb2_. This keeps
        ' result names unique where both tables share a column name, as with UPDCHK, which is read
        ' from each table as tb1_UPDCHK and tb2_UPDCHK. Code reading the result must use these
        ' aliased names, not the raw column names. Adding a column here means keeping the leading
        ' comma and the prefix pattern.
        strSQL = "select "
        ' 事業所データ用ヘッダ部テーブル
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO" _
                        & ",tb1.TCD as tb1_TCD" _
                        & ",tb1.HCD as tb1_HCD" _
                        & ",tb1.J104001 as tb1_J104001" _
                        & ",tb1.J104002 as tb1_J104002" _
                        & ",tb1.J104003 as tb1_J104003" _
                        & ",tb1.J104004 as tb1_J104004" _
                        & ",tb1.J104005 as tb1_J104005" _
                        & ",tb1.J104006 as tb1_J104006" _
                        & ",tb1.J104007 as tb1_J104007" _
                        & ",tb1.J104008 as tb1_J104008" _
                        & ",tb1.J104009 as tb1_J104009" _
                        & ",tb1.J104101 as tb1_J104101" _
                        & ",tb1.J104102 as tb1_J104102" _
                        & ",tb1.J104103 as tb1_J104103" _
                        & ",tb1.J104104 as tb1_J104104" _
                        & ",tb1.J104105 as tb1_J104105" _
                        & ",tb1.J104106 as tb1_J104106" _
                        & ",tb1.J104107 as tb1_J104107" _
                        & ",tb1.J104108 as tb1_J104108" _
                        & ",tb1.J104109 as tb1_J104109" _
                        & ",tb1.J104401 as tb1_J104401" _
                        & ",tb1.J104402 as tb1_J104402" _
                        & ",tb1.J104403 as tb1_J104403" _
                        & ",tb1.J104404 as tb1_J104404" _
                        & ",tb1.J104405 as tb1_J104405" _
                        & ",tb1.J104406 as tb1_J104406" _
                        & ",tb1.J104407 as tb1_J104407" _
                        & ",tb1.J104408 as tb1_J104408" _
                        & ",tb1.J104409 as tb1_J104409" _
                        & ",tb1.J104501 as tb1_J104501" _
                        & ",tb1.J104502 as tb1_J104502" _
                        & ",tb1.J104503 as tb1_J104503" _
                        & ",tb1.J104504 as tb1_J104504" _
                        & ",tb1.J104505 as tb1_J104505" _
                        & ",tb1.J104506 as tb1_J104506" _
                        & ",tb1.J104507 as tb1_J104507" _
                        & ",tb1.J104508 as tb1_J104508" _
                        & ",tb1.J104509 as tb1_J104509" _
                        & ",tb1.J204001 as tb1_J204001" _
                        & ",tb1.J204002 as tb1_J204002" _
                        & ",tb1.J204003 as tb1_J204003" _
                        & ",tb1.J204004 as tb1_J204004" _
                        & ",tb1.J204005 as tb1_J204005" _
                        & ",tb1.J204006 as tb1_J204006" _
                        & ",tb1.J204007 as tb1_J204007" _
                        & ",tb1.J204008 as tb1_J204008" _
                        & ",tb1.J204009 as tb1_J204009" _
                        & ",tb1.J204101 as tb1_J204101" _
                        & ",tb1.J204102 as tb1_J204102" _
                        & ",tb1.J204103 as tb1_J204103" _
                        & ",tb1.J204104 as tb1_J204104" _
                        & ",tb1.J204105 as tb1_J204105" _
                        & ",tb1.J204106 as tb1_J204106" _
                        & ",tb1.J204107 as tb1_J204107" _
                        & ",tb1.J204108 as tb1_J204108" _
                        & ",tb1.J204109 as tb1_J204109" _
                        & ",tb1.J204401 as tb1_J204401" _
                        & ",tb1.J204402 as tb1_J204402" _
                        & ",tb1.J204403 as tb1_J204403" _
                        & ",tb1.J204404 as tb1_J204404" _
                        & ",tb1.J204405 as tb1_J204405" _
                        & ",tb1.J204406 as tb1_J204406" _
                        & ",tb1.J204407 as tb1_J204407" _
                        & ",tb1.J204408 as tb1_J204408" _
                        & ",tb1.J204409 as tb1_J204409" _
                        & ",tb1.J204501 as tb1_J204501" _
                        & ",tb1.J204502 as tb1_J204502" _
                        & ",tb1.J204503 as tb1_J204503" _
                        & ",tb1.J204504 as tb1_J204504" _
                        & ",tb1.J204505 as tb1_J204505" _
                        & ",tb1.J204506 as tb1_J204506" _
                        & ",tb1.J204507 as tb1_J204507" _
                        & ",tb1.J204508 as tb1_J204508" _
                        & ",tb1.J204509 as tb1_J204509" _
                        & ",tb1.J200101 as tb1_J200101" _
                        & ",tb1.J200102 as tb1_J200102" _
                        & ",tb1.J200103 as tb1_J200103" _
                        & ",tb1.J200104 as tb1_J200104" _
                        & ",tb1.J200105 as tb1_J200105" _
                        & ",tb1.J200106 as tb1_J200106" _
                        & ",tb1.J200107 as tb1_J200107" _
                        & ",tb1.J200108 as tb1_J200108" _
                        & ",tb1.J200109 as tb1_J200109" _
                        & ",tb1.J1021 as tb1_J1021" _
                        & ",tb1.J1031 as tb1_J1031" _
                        & ",tb1.J1201 as tb1_J1201" _
                        & ",tb1.J1205 as tb1_J1205" _
                        & ",tb1.J1211 as tb1_J1211" _
                        & ",tb1.J1215 as tb1_J1215" _
                        & ",tb1.J2021 as tb1_J2021" _
                        & ",tb1.J2031 as tb1_J2031" _
                        & ",tb1.J2201 as tb1_J2201" _
                        & ",tb1.J2205 as tb1_J2205" _
                        & ",tb1.J2211 as tb1_J2211" _
                        & ",tb1.J2215 as tb1_J2215" _
                        & ",tb2.J304001 as tb2_J304001" _
                        & ",tb2.J304002 as tb2_J304002" _
                        & ",tb2.J304003 as tb2_J304003" _
                        & ",tb2.J304004 as tb2_J304004" _
                        & ",tb2.J304005 as tb2_J304005" _
                        & ",tb2.J304006 as tb2_J304006" _
                        & ",tb2.J304007 as tb2_J304007" _
                        & ",tb2.J304101 as tb2_J304101" _
                        & ",tb2.J304102 as tb2_J304102" _
                        & ",tb2.J304103 as tb2_J304103" _
                        & ",tb2.J304104 as tb2_J304104" _
                        & ",tb2.J304105 as tb2_J304105" _
                        & ",tb2.J304106 as tb2_J304106" _
                        & ",tb2.J304107 as tb2_J304107" _
                        & ",tb2.J304401 as tb2_J304401" _
                        & ",tb2.J304402 as tb2_J304402" _
                        & ",tb2.J304403 as tb2_J304403" _
                        & ",tb2.J304404 as tb2_J304404" _
                        & ",tb2.J304405 as tb2_J304405" _
                        & ",tb2.J304406 as tb2_J304406" _
                        & ",tb2.J304407 as tb2_J304407" _
                        & ",tb2.J304501 as tb2_J304501" _
                        & ",tb2.J304502 as tb2_J304502" _
                        & ",tb2.J304503 as tb2_J304503" _
                        & ",tb2.J304504 as tb2_J304504" _
                        & ",tb2.J304505 as tb2_J304505" _
                        & ",tb2.J304506 as tb2_J304506" _
                        & ",tb2.J304507 as tb2_J304507" _
                        & ",tb2.J404001 as tb2_J404001" _
                        & ",tb2.J404002 as tb2_J404002" _
                        & ",tb2.J404003 as tb2_J404003" _
                        & ",tb2.J404004 as tb2_J404004" _
                        & ",tb2.J404005 as tb2_J404005" _
                        & ",tb2.J404006 as tb2_J404006" _
                        & ",tb2.J404007 as tb2_J404007" _
                        & ",tb2.J404101 as tb2_J404101" _
                        & ",tb2.J404102 as tb2_J404102" _
                        & ",tb2.J404103 as tb2_J404103" _
                        & ",tb2.J404104 as tb2_J404104" _
                        & ",tb2.J404105 as tb2_J404105" _
                        & ",tb2.J404106 as tb2_J404106" _
                        & ",tb2.J404107 as tb2_J404107" _
                        & ",tb2.J404401 as tb2_J404401" _
                        & ",tb2.J404402 as tb2_J404402" _
                        & ",tb2.J404403 as tb2_J404403" _
                        & ",tb2.J404404 as tb2_J404404" _
                        & ",tb2.J404405 as tb2_J404405" _
                        & ",tb2.J404406 as tb2_J404406" _
                        & ",tb2.J404407 as tb2_J404407" _
                        & ",tb2.J404501 as tb2_J404501" _
                        & ",tb2.J404502 as tb2_J404502" _
                        & ",tb2.J404503 as tb2_J404503" _
                        & ",tb2.J404504 as tb2_J404504" _
                        & ",tb2.J404505 as tb2_J404505" _
                        & ",tb2.J404506 as tb2_J404506" _
                        & ",tb2.J404507 as tb2_J404507" _
                        & ",tb2.J1191 as tb2_J1191" _
                        & ",tb2.J2191 as tb2_J2191" _
                        & ",tb2.J3191 as tb2_J3191" _
                        & ",tb2.J4191 as tb2_J4191" _
                        & ",tb2.J3021 as tb2_J3021" _
                        & ",tb2.J3031 as tb2_J3031" _
                        & ",tb2.J3201 as tb2_J3201" _
                        & ",tb2.J3205 as tb2_J3205" _
                        & ",tb2.J3211 as tb2_J3211" _
                        & ",tb2.J3215 as tb2_J3215" _
                        & ",tb2.J4021 as tb2_J4021" _
                        & ",tb2.J4031 as tb2_J4031" _
                        & ",tb2.J4201 as tb2_J4201" _
                        & ",tb2.J4205 as tb2_J4205" _
                        & ",tb2.J4211 as tb2_J4211" _
                        & ",tb2.J4215 as tb2_J4215" _
                        & ",tb2.J5211 as tb2_J5211" _
                        & ",tb2.J5215 as tb2_J5215" _
                        & ",tb2.J5191 as tb2_J5191" _
                        & ",tb1.UPDCHK as tb1_UPDCHK" _
                        & ",tb2.UPDCHK as tb2_UPDCHK"


        ' 事業所データ用ヘッダ部テーブル
        strSQL = strSQL & " from JISY07011 as tb1"
        ' 事業所データ用項目テーブル1
        strSQL = strSQL & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' The inner join already requires tb2 to agree with tb1 on all four keys, so filtering tb1
        ' alone is enough. tb1.DIV = 12 therefore also limits tb2 to DIV 12, and a header row with
        ' no matching item row is dropped. Worked example: with TCD 13 and HCD 500, the clause
        ' asks for TCD 13 and HCD 500, and the range check passes. With HCD 250, the equality and
        ' the between test cannot both hold, so the result is empty.
        strSQL = strSQL & " " _
                        & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                        & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                        & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                        & "  and   tb1.HCD between 300 and 887" _
                        & "   and   tb1.DIV = 12"
        ' The returned text ends with a semicolon, making it one complete statement. Any clause
        ' appended after this point would sit after the terminator rather than inside the query.
        strSQL = strSQL & ";"
        Return strSQL
    End Function
End Class
