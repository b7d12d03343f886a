' Builds the SQL text that reads one joined record from JISY07001A and JISY07002A for a single
' NENDO, TCD and HCD combination. The three page fields supply the filter values, so they must be
' assigned earlier in the same request before Sql_Select_Set is called. Each request gets a fresh
' page instance, so unassigned fields hold zero and the minimum date. The function only returns a
' query string with the values written into it and does not execute it.
Option Strict On
Option Explicit On

Partial Public Class J06005画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Compared with tb1.TCD and written into the SQL through Integer.ToString, so 13 becomes the
    ''' bare literal 13 with no leading zeros. Left at its default of 0, the query matches only rows
    ''' whose TCD is 0.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Compared with tb1.HCD. The where clause also requires HCD between 1 and 299, so any value
    ''' outside that range, including the default 0, makes the query return no rows.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Compared with tb1.NENDO as a quoted string produced by CStr. That text follows the current
    ''' culture's date format, and a midnight time part is left out of it, so the database must
    ''' accept this form when comparing it with NENDO.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date

    ''' <summary>
    ''' Concatenates the column list, the join and the filter into one statement. The column order
    ''' here is the order of the result set, so inserting a line shifts every later column's
    ''' position, while code that reads by alias is unaffected.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim e As String = ""
        ' Each selected column gets an alias carrying its table prefix. Columns that exist in both
        ' tables, such as UPDCHK, therefore stay distinguishable in the result instead of
        ' producing duplicate names.
        e = "select "
        ' The key columns are taken from tb1 only, because the join conditions force the tb2
        ' copies to hold the same values.
        e &= " tb1.NENDO as tb1_NENDO"
        e &= ",tb1.TCD as tb1_TCD"
        e &= ",tb1.HCD as tb1_HCD"
        e &= ",tb1.J104001 as tb1_J104001"
        e &= ",tb1.J104002 as tb1_J104002"
        e &= ",tb1.J104003 as tb1_J104003"
        e &= ",tb1.J104004 as tb1_J104004"
        e &= ",tb1.J104005 as tb1_J104005"
        e &= ",tb1.J104006 as tb1_J104006"
        e &= ",tb1.J104007 as tb1_J104007"
        e &= ",tb1.J104008 as tb1_J104008"
        e &= ",tb1.J104009 as tb1_J104009"
        e &= ",tb1.J104010 as tb1_J104010"
        e &= ",tb1.J104011 as tb1_J104011"
        e &= ",tb1.J104012 as tb1_J104012"
        e &= ",tb1.J104013 as tb1_J104013"
        e &= ",tb1.J104014 as tb1_J104014"
        e &= ",tb1.J104015 as tb1_J104015"
        e &= ",tb1.J104101 as tb1_J104101"
        e &= ",tb1.J104102 as tb1_J104102"
        e &= ",tb1.J104103 as tb1_J104103"
        e &= ",tb1.J104104 as tb1_J104104"
        e &= ",tb1.J104105 as tb1_J104105"
        e &= ",tb1.J104106 as tb1_J104106"
        e &= ",tb1.J104107 as tb1_J104107"
        e &= ",tb1.J104108 as tb1_J104108"
        e &= ",tb1.J104109 as tb1_J104109"
        e &= ",tb1.J104110 as tb1_J104110"
        e &= ",tb1.J104111 as tb1_J104111"
        e &= ",tb1.J104112 as tb1_J104112"
        e &= ",tb1.J104113 as tb1_J104113"
        e &= ",tb1.J104114 as tb1_J104114"
        e &= ",tb1.J104115 as tb1_J104115"
        e &= ",tb1.J104401 as tb1_J104401"
        e &= ",tb1.J104402 as tb1_J104402"
        e &= ",tb1.J104403 as tb1_J104403"
        e &= ",tb1.J104404 as tb1_J104404"
        e &= ",tb1.J104405 as tb1_J104405"
        e &= ",tb1.J104406 as tb1_J104406"
        e &= ",tb1.J104407 as tb1_J104407"
        e &= ",tb1.J104408 as tb1_J104408"
        e &= ",tb1.J104409 as tb1_J104409"
        e &= ",tb1.J104410 as tb1_J104410"
        e &= ",tb1.J104411 as tb1_J104411"
        e &= ",tb1.J104412 as tb1_J104412"
        e &= ",tb1.J104413 as tb1_J104413"
        e &= ",tb1.J104414 as tb1_J104414"
        e &= ",tb1.J104415 as tb1_J104415"
        e &= ",tb1.J104501 as tb1_J104501"
        e &= ",tb1.J104502 as tb1_J104502"
        e &= ",tb1.J104503 as tb1_J104503"
        e &= ",tb1.J104504 as tb1_J104504"
        e &= ",tb1.J104505 as tb1_J104505"
        e &= ",tb1.J104506 as tb1_J104506"
        e &= ",tb1.J104507 as tb1_J104507"
        e &= ",tb1.J104508 as tb1_J104508"
        e &= ",tb1.J104509 as tb1_J104509"
        e &= ",tb1.J104510 as tb1_J104510"
        e &= ",tb1.J104511 as tb1_J104511"
        e &= ",tb1.J104512 as tb1_J104512"
        e &= ",tb1.J104513 as tb1_J104513"
        e &= ",tb1.J104514 as tb1_J104514"
        e &= ",tb1.J104515 as tb1_J104515"
        e &= ",tb1.J204001 as tb1_J204001"
        e &= ",tb1.J204002 as tb1_J204002"
        e &= ",tb1.J204003 as tb1_J204003"
        e &= ",tb1.J204004 as tb1_J204004"
        e &= ",tb1.J204005 as tb1_J204005"
        e &= ",tb1.J204006 as tb1_J204006"
        e &= ",tb1.J204007 as tb1_J204007"
        e &= ",tb1.J204008 as tb1_J204008"
        e &= ",tb1.J204009 as tb1_J204009"
        e &= ",tb1.J204101 as tb1_J204101"
        e &= ",tb1.J204102 as tb1_J204102"
        e &= ",tb1.J204103 as tb1_J204103"
        e &= ",tb1.J204104 as tb1_J204104"
        e &= ",tb1.J204105 as tb1_J204105"
        e &= ",tb1.J204106 as tb1_J204106"
        e &= ",tb1.J204107 as tb1_J204107"
        e &= ",tb1.J204108 as tb1_J204108"
        e &= ",tb1.J204109 as tb1_J204109"
        e &= ",tb1.J204401 as tb1_J204401"
        e &= ",tb1.J204402 as tb1_J204402"
        e &= ",tb1.J204403 as tb1_J204403"
        e &= ",tb1.J204404 as tb1_J204404"
        e &= ",tb1.J204405 as tb1_J204405"
        e &= ",tb1.J204406 as tb1_J204406"
        e &= ",tb1.J204407 as tb1_J204407"
        e &= ",tb1.J204408 as tb1_J204408"
        e &= ",tb1.J204409 as tb1_J204409"
        e &= ",tb1.J204501 as tb1_J204501"
        e &= ",tb1.J204502 as tb1_J204502"
        e &= ",tb1.J204503 as tb1_J204503"
        e &= ",tb1.J204504 as tb1_J204504"
        e &= ",tb1.J204505 as tb1_J204505"
        e &= ",tb1.J204506 as tb1_J204506"
        e &= ",tb1.J204507 as tb1_J204507"
        e &= ",tb1.J204508 as tb1_J204508"
        e &= ",tb1.J204509 as tb1_J204509"
        e &= ",tb1.J1021 as tb1_J1021"
        e &= ",tb1.J1031 as tb1_J1031"
        e &= ",tb1.J1201 as tb1_J1201"
        e &= ",tb1.J1205 as tb1_J1205"
        e &= ",tb1.J1211 as tb1_J1211"
        e &= ",tb1.J1215 as tb1_J1215"
        e &= ",tb1.J2021 as tb1_J2021"
        e &= ",tb1.J2031 as tb1_J2031"
        e &= ",tb1.J2201 as tb1_J2201"
        e &= ",tb1.J2205 as tb1_J2205"
        e &= ",tb1.J2211 as tb1_J2211"
        e &= ",tb1.J2215 as tb1_J2215"
        ' From here the columns come from tb2 and use the tb2_ prefix. They exist only for rows
        ' where the inner join found a matching tb2 row.
        e &= ",tb2.J304001 as tb2_J304001"
        e &= ",tb2.J304002 as tb2_J304002"
        e &= ",tb2.J304003 as tb2_J304003"
        e &= ",tb2.J304004 as tb2_J304004"
        e &= ",tb2.J304005 as tb2_J304005"
        e &= ",tb2.J304006 as tb2_J304006"
        e &= ",tb2.J304007 as tb2_J304007"
        e &= ",tb2.J304008 as tb2_J304008"
        e &= ",tb2.J304009 as tb2_J304009"
        e &= ",tb2.J304101 as tb2_J304101"
        e &= ",tb2.J304102 as tb2_J304102"
        e &= ",tb2.J304103 as tb2_J304103"
        e &= ",tb2.J304104 as tb2_J304104"
        e &= ",tb2.J304105 as tb2_J304105"
        e &= ",tb2.J304106 as tb2_J304106"
        e &= ",tb2.J304107 as tb2_J304107"
        e &= ",tb2.J304108 as tb2_J304108"
        e &= ",tb2.J304109 as tb2_J304109"
        e &= ",tb2.J304401 as tb2_J304401"
        e &= ",tb2.J304402 as tb2_J304402"
        e &= ",tb2.J304403 as tb2_J304403"
        e &= ",tb2.J304404 as tb2_J304404"
        e &= ",tb2.J304405 as tb2_J304405"
        e &= ",tb2.J304406 as tb2_J304406"
        e &= ",tb2.J304407 as tb2_J304407"
        e &= ",tb2.J304408 as tb2_J304408"
        e &= ",tb2.J304409 as tb2_J304409"
        e &= ",tb2.J304501 as tb2_J304501"
        e &= ",tb2.J304502 as tb2_J304502"
        e &= ",tb2.J304503 as tb2_J304503"
        e &= ",tb2.J304504 as tb2_J304504"
        e &= ",tb2.J304505 as tb2_J304505"
        e &= ",tb2.J304506 as tb2_J304506"
        e &= ",tb2.J304507 as tb2_J304507"
        e &= ",tb2.J304508 as tb2_J304508"
        e &= ",tb2.J304509 as tb2_J304509"
        e &= ",tb2.J404001 as tb2_J404001"
        e &= ",tb2.J404002 as tb2_J404002"
        e &= ",tb2.J404003 as tb2_J404003"
        e &= ",tb2.J404004 as tb2_J404004"
        e &= ",tb2.J404005 as tb2_J404005"
        e &= ",tb2.J404006 as tb2_J404006"
        e &= ",tb2.J404007 as tb2_J404007"
        e &= ",tb2.J404008 as tb2_J404008"
        e &= ",tb2.J404009 as tb2_J404009"
        e &= ",tb2.J404101 as tb2_J404101"
        e &= ",tb2.J404102 as tb2_J404102"
        e &= ",tb2.J404103 as tb2_J404103"
        e &= ",tb2.J404104 as tb2_J404104"
        e &= ",tb2.J404105 as tb2_J404105"
        e &= ",tb2.J404106 as tb2_J404106"
        e &= ",tb2.J404107 as tb2_J404107"
        e &= ",tb2.J404108 as tb2_J404108"
        e &= ",tb2.J404109 as tb2_J404109"
        e &= ",tb2.J404401 as tb2_J404401"
        e &= ",tb2.J404402 as tb2_J404402"
        e &= ",tb2.J404403 as tb2_J404403"
        e &= ",tb2.J404404 as tb2_J404404"
        e &= ",tb2.J404405 as tb2_J404405"
        e &= ",tb2.J404406 as tb2_J404406"
        e &= ",tb2.J404407 as tb2_J404407"
        e &= ",tb2.J404408 as tb2_J404408"
        e &= ",tb2.J404409 as tb2_J404409"
        e &= ",tb2.J404501 as tb2_J404501"
        e &= ",tb2.J404502 as tb2_J404502"
        e &= ",tb2.J404503 as tb2_J404503"
        e &= ",tb2.J404504 as tb2_J404504"
        e &= ",tb2.J404505 as tb2_J404505"
        e &= ",tb2.J404506 as tb2_J404506"
        e &= ",tb2.J404507 as tb2_J404507"
        e &= ",tb2.J404508 as tb2_J404508"
        e &= ",tb2.J404509 as tb2_J404509"
        e &= ",tb2.J1191 as tb2_J1191"
        e &= ",tb2.J2191 as tb2_J2191"
        e &= ",tb2.J3191 as tb2_J3191"
        e &= ",tb2.J4191 as tb2_J4191"
        e &= ",tb2.J3021 as tb2_J3021"
        e &= ",tb2.J3031 as tb2_J3031"
        e &= ",tb2.J3201 as tb2_J3201"
        e &= ",tb2.J3205 as tb2_J3205"
        e &= ",tb2.J3211 as tb2_J3211"
        e &= ",tb2.J3215 as tb2_J3215"
        e &= ",tb2.J4021 as tb2_J4021"
        e &= ",tb2.J4031 as tb2_J4031"
        e &= ",tb2.J4201 as tb2_J4201"
        e &= ",tb2.J4205 as tb2_J4205"
        e &= ",tb2.J4211 as tb2_J4211"
        e &= ",tb2.J4215 as tb2_J4215"
        e &= ",tb2.J5211 as tb2_J5211"
        e &= ",tb2.J5215 as tb2_J5215"
        e &= ",tb2.J5191 as tb2_J5191"
        ' Both tables' UPDCHK values are returned side by side under separate aliases, so each
        ' table's value can be read independently of the other.
        e &= ",tb1.UPDCHK as tb1_UPDCHK"
        e &= ",tb2.UPDCHK as tb2_UPDCHK"
        ' tb1 and tb2 are the aliases that every column expression and alias prefix above depends
        ' on, so renaming one here means renaming it in all of those lines.
        e &= " from JISY07001A as tb1"
        ' Inner join on all three key columns. A tb1 row with no tb2 row sharing NENDO, TCD and
        ' HCD is dropped entirely, which gives an empty result rather than a row with null tb2
        ' columns.
        e &= " inner join JISY07002A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Filter values are written directly into the text, with NENDO wrapped in single quotes
        ' and TCD and HCD as bare numbers. The literals 001 and 299 are numeric, so 001 means 1.
        ' For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ set to 350 the equality and the range cannot both hold,
        ' and nothing is returned.
        e = e & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.HCD between 001 and 299"
        ' The statement ends with a semicolon, so any clause appended to the returned string, such
        ' as an order by, would fall after the terminator.
        e &= ";"
        ' The caller receives only this text; nothing here opens a connection or runs the query.
        Return e
    End Function

End Class
