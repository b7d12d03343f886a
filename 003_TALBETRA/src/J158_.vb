' Builds the text of a SELECT statement that reads rows of JISY08F121 together with their matching
' JISY08F122 columns, filtered by the three private fields. Sql_Select_Set takes no arguments and
' reads those fields directly, so they must hold the wanted values before it is called. The
' function only returns the string and does not run it.
Imports System.Web
Imports System.Web.UI
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Web.Script.Serialization
Imports System.Web.Configuration
Imports System.Web.UI.HtmlControls
Imports System.Web.Services
Partial Public Class J07011F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Together with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ, this field forms the key that Sql_Select_Set writes
    ''' into its where clause. The two Integer fields are inserted without quotes.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Placed inside quotes through Visual Basic's default Date-to-String conversion, so its text
    ''' form follows the current culture.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0151 コントロール。
    '''</summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    'SQL分(実行SQL)
    Private Function Sql_Select_Set() As String
        Dim Sql_Value As String = "" 'SQL文

        Sql_Value = "select "
        ' Each column gets a tb1_ or tb2_ alias, so that columns with the same name in both
        ' tables, such as UPDCHK, can be told apart in the result.
        Sql_Value += " tb1.DIV as tb1_DIV"
        Sql_Value += ",tb1.NENDO as tb1_NENDO"
        Sql_Value += ",tb1.TCD as tb1_TCD"
        Sql_Value += ",tb1.HCD as tb1_HCD"
        Sql_Value += ",tb1.J0011 as tb1_J0011"
        Sql_Value += ",tb1.J0012 as tb1_J0012"
        Sql_Value += ",tb1.J0014 as tb1_J0014"
        Sql_Value += ",tb1.J0015 as tb1_J0015"
        Sql_Value += ",tb1.J0016 as tb1_J0016"
        Sql_Value += ",tb1.J0161 as tb1_J0161"
        Sql_Value += ",tb1.J0001 as tb1_J0001"
        Sql_Value += ",tb1.J0010 as tb1_J0010"
        Sql_Value += ",tb1.J0013 as tb1_J0013"
        Sql_Value += ",tb1.J0017 as tb1_J0017"
        Sql_Value += ",tb1.J0018 as tb1_J0018"
        Sql_Value += ",tb1.J0019 as tb1_J0019"
        Sql_Value += ",tb1.入力フラグ as tb1_入力フラグ"
        Sql_Value += ",tb2.J0151 as tb2_J0151"
        Sql_Value += ",tb2.J1501 as tb2_J1501"
        Sql_Value += ",tb2.J1502 as tb2_J1502"
        Sql_Value += ",tb2.J1503 as tb2_J1503"
        Sql_Value += ",tb2.J1311 as tb2_J1311"
        Sql_Value += ",tb2.J1504 as tb2_J1504"
        Sql_Value += ",tb2.J1505 as tb2_J1505"
        Sql_Value += ",tb2.J1506 as tb2_J1506"
        Sql_Value += ",tb2.J1508 as tb2_J1508"
        Sql_Value += ",tb2.J1509 as tb2_J1509"
        Sql_Value += ",tb2.J2501 as tb2_J2501"
        Sql_Value += ",tb2.J2502 as tb2_J2502"
        Sql_Value += ",tb2.J2503 as tb2_J2503"
        Sql_Value += ",tb2.J2311 as tb2_J2311"
        Sql_Value += ",tb2.J2504 as tb2_J2504"
        Sql_Value += ",tb2.J2505 as tb2_J2505"
        Sql_Value += ",tb2.J2506 as tb2_J2506"
        Sql_Value += ",tb2.J2508 as tb2_J2508"
        Sql_Value += ",tb2.J2509 as tb2_J2509"
        Sql_Value += ",tb2.J3501 as tb2_J3501"
        Sql_Value += ",tb2.J3502 as tb2_J3502"
        Sql_Value += ",tb2.J3503 as tb2_J3503"
        Sql_Value += ",tb2.J3504 as tb2_J3504"
        Sql_Value += ",tb2.J3505 as tb2_J3505"
        Sql_Value += ",tb2.J3508 as tb2_J3508"
        Sql_Value += ",tb2.J3509 as tb2_J3509"
        Sql_Value += ",tb2.J4501 as tb2_J4501"
        Sql_Value += ",tb2.J4502 as tb2_J4502"
        Sql_Value += ",tb2.J4503 as tb2_J4503"
        Sql_Value += ",tb2.J4504 as tb2_J4504"
        Sql_Value += ",tb2.J4505 as tb2_J4505"
        Sql_Value += ",tb2.J4508 as tb2_J4508"
        Sql_Value += ",tb2.J4509 as tb2_J4509"
        Sql_Value += ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Value += ",tb2.UPDCHK as tb2_UPDCHK"
        Sql_Value += " from JISY08F121 as tb1"
        ' The left join keeps every matching tb1 row even when JISY08F122 has no row with the same
        ' NENDO, TCD and HCD. In that case all tb2_ columns come back as NULL.
        Sql_Value += " left join JISY08F122 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range check adds a second condition on HCD. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900 no row can
        ' match, while 5 passes, since 001 is read as the number 1.
        Sql_Value += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   tb1.HCD between 001 and 887"

        Sql_Value += ";"

        Return Sql_Value
    End Function

End Class
