' Builds the SQL text for a content-update screen. The query reads one record that is split across
' two tables, JISY07021 (tb1) and JISY07022 (tb2), which share the same NENDO, TCD, HCD and DIV
' key. The key values come from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these
' must be set before Sql_Select_Set is called. The function only returns the statement text; it
' does not run it, and it reads no data itself.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports Microsoft.Owin

Partial Public Class J06021画
    Inherits System.Web.UI.Page

    '============================================================
    '　Module　：　教職員情報１_内容更新画面
    '　Moudle　：　教職員情報__内容更新画面作成スクリプト
    '============================================================

    ''-------グローバル変数------------------------

    '============================================================
    '　処理　：　実行SQL文設定　処理　　　　                    
    '============================================================
    Private Function Sql_Select_Set() As String
        ' The statement is built by appending one fragment per selected column, in order. Each
        ' fragment after the first begins with a comma, so fragments can be added, removed or
        ' reordered without breaking the list, provided the first column keeps no leading comma.
        Dim WW_SQL As String

        WW_SQL = ""
        ' The select keyword ends in a space so that the first column fragment can follow it
        ' directly.
        WW_SQL = "select "
        ' Every column is given an alias that starts with its table prefix, tb1_ or tb2_. Callers
        ' that read the result by name must use these aliases, not the bare column names.
        WW_SQL += " tb1.NENDO as tb1_NENDO"
        WW_SQL += ",tb1.TCD as tb1_TCD"
        WW_SQL += ",tb1.HCD as tb1_HCD"
        WW_SQL += ",tb1.J104001 as tb1_J104001"
        WW_SQL += ",tb1.J104002 as tb1_J104002"
        WW_SQL += ",tb1.J104003 as tb1_J104003"
        WW_SQL += ",tb1.J104004 as tb1_J104004"
        WW_SQL += ",tb1.J104005 as tb1_J104005"
        WW_SQL += ",tb1.J104006 as tb1_J104006"
        WW_SQL += ",tb1.J104007 as tb1_J104007"
        WW_SQL += ",tb1.J104008 as tb1_J104008"
        WW_SQL += ",tb1.J104009 as tb1_J104009"
        WW_SQL += ",tb1.J104101 as tb1_J104101"
        WW_SQL += ",tb1.J104102 as tb1_J104102"
        WW_SQL += ",tb1.J104103 as tb1_J104103"
        WW_SQL += ",tb1.J104104 as tb1_J104104"
        WW_SQL += ",tb1.J104105 as tb1_J104105"
        WW_SQL += ",tb1.J104106 as tb1_J104106"
        WW_SQL += ",tb1.J104107 as tb1_J104107"
        WW_SQL += ",tb1.J104108 as tb1_J104108"
        WW_SQL += ",tb1.J104109 as tb1_J104109"
        WW_SQL += ",tb1.J104401 as tb1_J104401"
        WW_SQL += ",tb1.J104402 as tb1_J104402"
        WW_SQL += ",tb1.J104403 as tb1_J104403"
        WW_SQL += ",tb1.J104404 as tb1_J104404"
        WW_SQL += ",tb1.J104405 as tb1_J104405"
        WW_SQL += ",tb1.J104406 as tb1_J104406"
        WW_SQL += ",tb1.J104407 as tb1_J104407"
        WW_SQL += ",tb1.J104408 as tb1_J104408"
        WW_SQL += ",tb1.J104409 as tb1_J104409"
        WW_SQL += ",tb1.J104501 as tb1_J104501"
        WW_SQL += ",tb1.J104502 as tb1_J104502"
        WW_SQL += ",tb1.J104503 as tb1_J104503"
        WW_SQL += ",tb1.J104504 as tb1_J104504"
        WW_SQL += ",tb1.J104505 as tb1_J104505"
        WW_SQL += ",tb1.J104506 as tb1_J104506"
        WW_SQL += ",tb1.J104507 as tb1_J104507"
        WW_SQL += ",tb1.J104508 as tb1_J104508"
        WW_SQL += ",tb1.J104509 as tb1_J104509"
        ' Each tb1 column group shares a five-character stem and takes the suffixes 01 through 09,
        ' giving nine columns per group. For example, J204001 through J204009 is one such group.
        WW_SQL += ",tb1.J204001 as tb1_J204001"
        WW_SQL += ",tb1.J204002 as tb1_J204002"
        WW_SQL += ",tb1.J204003 as tb1_J204003"
        WW_SQL += ",tb1.J204004 as tb1_J204004"
        WW_SQL += ",tb1.J204005 as tb1_J204005"
        WW_SQL += ",tb1.J204006 as tb1_J204006"
        WW_SQL += ",tb1.J204007 as tb1_J204007"
        WW_SQL += ",tb1.J204008 as tb1_J204008"
        WW_SQL += ",tb1.J204009 as tb1_J204009"
        WW_SQL += ",tb1.J204101 as tb1_J204101"
        WW_SQL += ",tb1.J204102 as tb1_J204102"
        WW_SQL += ",tb1.J204103 as tb1_J204103"
        WW_SQL += ",tb1.J204104 as tb1_J204104"
        WW_SQL += ",tb1.J204105 as tb1_J204105"
        WW_SQL += ",tb1.J204106 as tb1_J204106"
        WW_SQL += ",tb1.J204107 as tb1_J204107"
        WW_SQL += ",tb1.J204108 as tb1_J204108"
        WW_SQL += ",tb1.J204109 as tb1_J204109"
        WW_SQL += ",tb1.J204401 as tb1_J204401"
        WW_SQL += ",tb1.J204402 as tb1_J204402"
        WW_SQL += ",tb1.J204403 as tb1_J204403"
        WW_SQL += ",tb1.J204404 as tb1_J204404"
        WW_SQL += ",tb1.J204405 as tb1_J204405"
        WW_SQL += ",tb1.J204406 as tb1_J204406"
        WW_SQL += ",tb1.J204407 as tb1_J204407"
        WW_SQL += ",tb1.J204408 as tb1_J204408"
        WW_SQL += ",tb1.J204409 as tb1_J204409"
        WW_SQL += ",tb1.J204501 as tb1_J204501"
        WW_SQL += ",tb1.J204502 as tb1_J204502"
        WW_SQL += ",tb1.J204503 as tb1_J204503"
        WW_SQL += ",tb1.J204504 as tb1_J204504"
        WW_SQL += ",tb1.J204505 as tb1_J204505"
        WW_SQL += ",tb1.J204506 as tb1_J204506"
        WW_SQL += ",tb1.J204507 as tb1_J204507"
        WW_SQL += ",tb1.J204508 as tb1_J204508"
        WW_SQL += ",tb1.J204509 as tb1_J204509"
        ' The J2001 group has the same nine-suffix shape and is the last of the nine-column groups
        ' taken from tb1.
        WW_SQL += ",tb1.J200101 as tb1_J200101"
        WW_SQL += ",tb1.J200102 as tb1_J200102"
        WW_SQL += ",tb1.J200103 as tb1_J200103"
        WW_SQL += ",tb1.J200104 as tb1_J200104"
        WW_SQL += ",tb1.J200105 as tb1_J200105"
        WW_SQL += ",tb1.J200106 as tb1_J200106"
        WW_SQL += ",tb1.J200107 as tb1_J200107"
        WW_SQL += ",tb1.J200108 as tb1_J200108"
        WW_SQL += ",tb1.J200109 as tb1_J200109"
        ' These twelve single columns are the remaining tb1 fields. They pair the prefixes J1 and
        ' J2 with the same six endings: 021, 031, 201, 205, 211 and 215.
        WW_SQL += ",tb1.J1021 as tb1_J1021"
        WW_SQL += ",tb1.J1031 as tb1_J1031"
        WW_SQL += ",tb1.J1201 as tb1_J1201"
        WW_SQL += ",tb1.J1205 as tb1_J1205"
        WW_SQL += ",tb1.J1211 as tb1_J1211"
        WW_SQL += ",tb1.J1215 as tb1_J1215"
        WW_SQL += ",tb1.J2021 as tb1_J2021"
        WW_SQL += ",tb1.J2031 as tb1_J2031"
        WW_SQL += ",tb1.J2201 as tb1_J2201"
        WW_SQL += ",tb1.J2205 as tb1_J2205"
        WW_SQL += ",tb1.J2211 as tb1_J2211"
        WW_SQL += ",tb1.J2215 as tb1_J2215"
        ' Column groups from tb2 use only the suffixes 01 through 07, giving seven columns per
        ' group. This differs from the nine-column groups taken from tb1.
        WW_SQL += ",tb2.J304001 as tb2_J304001"
        WW_SQL += ",tb2.J304002 as tb2_J304002"
        WW_SQL += ",tb2.J304003 as tb2_J304003"
        WW_SQL += ",tb2.J304004 as tb2_J304004"
        WW_SQL += ",tb2.J304005 as tb2_J304005"
        WW_SQL += ",tb2.J304006 as tb2_J304006"
        WW_SQL += ",tb2.J304007 as tb2_J304007"
        WW_SQL += ",tb2.J304101 as tb2_J304101"
        WW_SQL += ",tb2.J304102 as tb2_J304102"
        WW_SQL += ",tb2.J304103 as tb2_J304103"
        WW_SQL += ",tb2.J304104 as tb2_J304104"
        WW_SQL += ",tb2.J304105 as tb2_J304105"
        WW_SQL += ",tb2.J304106 as tb2_J304106"
        WW_SQL += ",tb2.J304107 as tb2_J304107"
        WW_SQL += ",tb2.J304401 as tb2_J304401"
        WW_SQL += ",tb2.J304402 as tb2_J304402"
        WW_SQL += ",tb2.J304403 as tb2_J304403"
        WW_SQL += ",tb2.J304404 as tb2_J304404"
        WW_SQL += ",tb2.J304405 as tb2_J304405"
        WW_SQL += ",tb2.J304406 as tb2_J304406"
        WW_SQL += ",tb2.J304407 as tb2_J304407"
        WW_SQL += ",tb2.J304501 as tb2_J304501"
        WW_SQL += ",tb2.J304502 as tb2_J304502"
        WW_SQL += ",tb2.J304503 as tb2_J304503"
        WW_SQL += ",tb2.J304504 as tb2_J304504"
        WW_SQL += ",tb2.J304505 as tb2_J304505"
        WW_SQL += ",tb2.J304506 as tb2_J304506"
        WW_SQL += ",tb2.J304507 as tb2_J304507"
        ' The J4 groups repeat the seven-suffix pattern of the J3 groups. Together they make eight
        ' seven-column groups from tb2.
        WW_SQL += ",tb2.J404001 as tb2_J404001"
        WW_SQL += ",tb2.J404002 as tb2_J404002"
        WW_SQL += ",tb2.J404003 as tb2_J404003"
        WW_SQL += ",tb2.J404004 as tb2_J404004"
        WW_SQL += ",tb2.J404005 as tb2_J404005"
        WW_SQL += ",tb2.J404006 as tb2_J404006"
        WW_SQL += ",tb2.J404007 as tb2_J404007"
        WW_SQL += ",tb2.J404101 as tb2_J404101"
        WW_SQL += ",tb2.J404102 as tb2_J404102"
        WW_SQL += ",tb2.J404103 as tb2_J404103"
        WW_SQL += ",tb2.J404104 as tb2_J404104"
        WW_SQL += ",tb2.J404105 as tb2_J404105"
        WW_SQL += ",tb2.J404106 as tb2_J404106"
        WW_SQL += ",tb2.J404107 as tb2_J404107"
        WW_SQL += ",tb2.J404401 as tb2_J404401"
        WW_SQL += ",tb2.J404402 as tb2_J404402"
        WW_SQL += ",tb2.J404403 as tb2_J404403"
        WW_SQL += ",tb2.J404404 as tb2_J404404"
        WW_SQL += ",tb2.J404405 as tb2_J404405"
        WW_SQL += ",tb2.J404406 as tb2_J404406"
        WW_SQL += ",tb2.J404407 as tb2_J404407"
        WW_SQL += ",tb2.J404501 as tb2_J404501"
        WW_SQL += ",tb2.J404502 as tb2_J404502"
        WW_SQL += ",tb2.J404503 as tb2_J404503"
        WW_SQL += ",tb2.J404504 as tb2_J404504"
        WW_SQL += ",tb2.J404505 as tb2_J404505"
        WW_SQL += ",tb2.J404506 as tb2_J404506"
        WW_SQL += ",tb2.J404507 as tb2_J404507"
        ' These are the single tb2 columns. They include the J1191 to J5191 set and the J3, J4 and
        ' J5 variants of the 021 to 215 endings.
        WW_SQL += ",tb2.J1191 as tb2_J1191"
        WW_SQL += ",tb2.J2191 as tb2_J2191"
        WW_SQL += ",tb2.J3191 as tb2_J3191"
        WW_SQL += ",tb2.J4191 as tb2_J4191"
        WW_SQL += ",tb2.J3021 as tb2_J3021"
        WW_SQL += ",tb2.J3031 as tb2_J3031"
        WW_SQL += ",tb2.J3201 as tb2_J3201"
        WW_SQL += ",tb2.J3205 as tb2_J3205"
        WW_SQL += ",tb2.J3211 as tb2_J3211"
        WW_SQL += ",tb2.J3215 as tb2_J3215"
        WW_SQL += ",tb2.J4021 as tb2_J4021"
        WW_SQL += ",tb2.J4031 as tb2_J4031"
        WW_SQL += ",tb2.J4201 as tb2_J4201"
        WW_SQL += ",tb2.J4205 as tb2_J4205"
        WW_SQL += ",tb2.J4211 as tb2_J4211"
        WW_SQL += ",tb2.J4215 as tb2_J4215"
        WW_SQL += ",tb2.J5211 as tb2_J5211"
        WW_SQL += ",tb2.J5215 as tb2_J5215"
        WW_SQL += ",tb2.J5191 as tb2_J5191"
        ' Both tables have an UPDCHK column, and only the tb1_ and tb2_ aliases keep the two
        ' values apart in one result row. If one alias were dropped, the result would hold two
        ' columns with the same name.
        WW_SQL += ",tb1.UPDCHK as tb1_UPDCHK"
        WW_SQL += ",tb2.UPDCHK as tb2_UPDCHK"
        ' JISY07021 is the driving table. Its columns are the ones that the where clause filters
        ' on.
        WW_SQL += " from JISY07021 as tb1"
        ' This is an inner join on all four key columns. A row is returned only when both tables
        ' hold a record with identical NENDO, TCD, HCD and DIV values, so a key missing from
        ' either table gives an empty result.
        WW_SQL += " inner join JISY07022 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' NENDO is placed inside single quotes as a text literal. TCD and HCD are appended bare
        ' through ToString, so their values must render as numbers. The HCD range check is
        ' combined with AND alongside the equality test, so a key outside the range returns
        ' nothing. For example, if gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 250, then tb1.HCD = 250 cannot also lie between
        ' 300 and 887, and the query returns no rows. DIV is fixed to the unquoted literal 00.
        WW_SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
        "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
        "  and   tb1.HCD between 300 and 887" & _
        "   and   tb1.DIV = 00" & _
        ""
        ' A semicolon ends the statement. Any text that callers append afterwards would therefore
        ' be parsed as a separate statement.
        WW_SQL += ";"

        ' The result is returned by assigning it to the function name, which is the Visual Basic
        ' form of Return.
        Sql_Select_Set = WW_SQL
    End Function

End Class
