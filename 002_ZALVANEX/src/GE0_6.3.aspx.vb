Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class GE0画6
    Inherits System.Web.UI.Page
    '*** 変数宣言 *****************************************************************************

    ''' <summary>
    ''' Builds the read of one GETUE0 row set for the code pair and period held in the four fields.
    ''' Those fields must be assigned first; unassigned ones stay 0 and DateTime.MinValue, and are
    ''' filtered on as such.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim pSql_Select_Str As String = ""

        pSql_Select_Str = "select "
        ' Every column is aliased with a tb1_ prefix, so the result columns carry those names
        ' rather than the bare column names. Anything reading the result by column name must use
        ' the alias.
        pSql_Select_Str += " tb1.NENDO as tb1_NENDO"
        pSql_Select_Str += ",tb1.TUKI as tb1_TUKI"
        pSql_Select_Str += ",tb1.TCD as tb1_TCD"
        pSql_Select_Str += ",tb1.HCD as tb1_HCD"
        pSql_Select_Str += ",tb1.G0E183 as tb1_G0E183"
        pSql_Select_Str += ",tb1.G0E029 as tb1_G0E029"
        pSql_Select_Str += ",tb1.G0E040 as tb1_G0E040"
        pSql_Select_Str += ",tb1.G0E041 as tb1_G0E041"
        pSql_Select_Str += ",tb1.G0E043 as tb1_G0E043"
        pSql_Select_Str += ",tb1.G0E045 as tb1_G0E045"
        pSql_Select_Str += ",tb1.G0E136 as tb1_G0E136"
        pSql_Select_Str += ",tb1.G0E050 as tb1_G0E050"
        pSql_Select_Str += ",tb1.G0E051 as tb1_G0E051"
        pSql_Select_Str += ",tb1.G0E137 as tb1_G0E137"
        pSql_Select_Str += ",tb1.G0E049 as tb1_G0E049"
        pSql_Select_Str += ",tb1.G0E048 as tb1_G0E048"
        pSql_Select_Str += ",tb1.G0E054 as tb1_G0E054"
        pSql_Select_Str += ",tb1.G0E055 as tb1_G0E055"
        pSql_Select_Str += ",tb1.G0E056 as tb1_G0E056"
        pSql_Select_Str += ",tb1.G0E057 as tb1_G0E057"
        pSql_Select_Str += ",tb1.G0E138 as tb1_G0E138"
        pSql_Select_Str += ",tb1.G0E067 as tb1_G0E067"
        pSql_Select_Str += ",tb1.G0E068 as tb1_G0E068"
        pSql_Select_Str += ",tb1.G0E069 as tb1_G0E069"
        pSql_Select_Str += ",tb1.G0E066 as tb1_G0E066"
        pSql_Select_Str += ",tb1.G0E071 as tb1_G0E071"
        pSql_Select_Str += ",tb1.G0E072 as tb1_G0E072"
        pSql_Select_Str += ",tb1.G0E073 as tb1_G0E073"
        pSql_Select_Str += ",tb1.G0E074 as tb1_G0E074"
        pSql_Select_Str += ",tb1.G0E076 as tb1_G0E076"
        pSql_Select_Str += ",tb1.G0E077 as tb1_G0E077"
        pSql_Select_Str += ",tb1.G0E078 as tb1_G0E078"
        pSql_Select_Str += ",tb1.G0E079 as tb1_G0E079"
        pSql_Select_Str += ",tb1.G0E081 as tb1_G0E081"
        pSql_Select_Str += ",tb1.G0E082 as tb1_G0E082"
        pSql_Select_Str += ",tb1.G0E083 as tb1_G0E083"
        pSql_Select_Str += ",tb1.G0E084 as tb1_G0E084"
        pSql_Select_Str += ",tb1.G0E086 as tb1_G0E086"
        pSql_Select_Str += ",tb1.G0E087 as tb1_G0E087"
        pSql_Select_Str += ",tb1.G0E088 as tb1_G0E088"
        pSql_Select_Str += ",tb1.G0E089 as tb1_G0E089"
        pSql_Select_Str += ",tb1.G0E140 as tb1_G0E140"
        pSql_Select_Str += ",tb1.G0E141 as tb1_G0E141"
        pSql_Select_Str += ",tb1.G0E142 as tb1_G0E142"
        pSql_Select_Str += ",tb1.G0E143 as tb1_G0E143"
        pSql_Select_Str += ",tb1.G0E148 as tb1_G0E148"
        pSql_Select_Str += ",tb1.G0E149 as tb1_G0E149"
        pSql_Select_Str += ",tb1.G0E150 as tb1_G0E150"
        pSql_Select_Str += ",tb1.G0E147 as tb1_G0E147"
        pSql_Select_Str += ",tb1.G0E004 as tb1_G0E004"
        pSql_Select_Str += ",tb1.G0E008 as tb1_G0E008"
        pSql_Select_Str += ",tb1.G0E016 as tb1_G0E016"
        pSql_Select_Str += ",tb1.G0E012 as tb1_G0E012"
        pSql_Select_Str += ",tb1.G0E046 as tb1_G0E046"
        pSql_Select_Str += ",tb1.G0E156 as tb1_G0E156"
        pSql_Select_Str += ",tb1.G0E162 as tb1_G0E162"
        pSql_Select_Str += ",tb1.G0E177 as tb1_G0E177"
        pSql_Select_Str += ",tb1.G0E178 as tb1_G0E178"
        pSql_Select_Str += ",tb1.G0E179 as tb1_G0E179"
        pSql_Select_Str += ",tb1.G0E180 as tb1_G0E180"
        pSql_Select_Str += ",tb1.G0E181 as tb1_G0E181"
        pSql_Select_Str += ",tb1.G0E184 as tb1_G0E184"
        pSql_Select_Str += ",tb1.G0E020 as tb1_G0E020"
        pSql_Select_Str += ",tb1.G0E165 as tb1_G0E165"
        pSql_Select_Str += ",tb1.G0E042 as tb1_G0E042"
        pSql_Select_Str += ",tb1.G0E030 as tb1_G0E030"
        pSql_Select_Str += ",tb1.G0E044 as tb1_G0E044"
        pSql_Select_Str += ",tb1.G0E047 as tb1_G0E047"
        pSql_Select_Str += ",tb1.G0E052 as tb1_G0E052"
        pSql_Select_Str += ",tb1.G0E058 as tb1_G0E058"
        pSql_Select_Str += ",tb1.G0E060 as tb1_G0E060"
        pSql_Select_Str += ",tb1.G0E061 as tb1_G0E061"
        pSql_Select_Str += ",tb1.G0E062 as tb1_G0E062"
        pSql_Select_Str += ",tb1.G0E063 as tb1_G0E063"
        pSql_Select_Str += ",tb1.G0E064 as tb1_G0E064"
        pSql_Select_Str += ",tb1.G0E139 as tb1_G0E139"
        pSql_Select_Str += ",tb1.G0E070 as tb1_G0E070"
        pSql_Select_Str += ",tb1.G0E075 as tb1_G0E075"
        pSql_Select_Str += ",tb1.G0E080 as tb1_G0E080"
        pSql_Select_Str += ",tb1.G0E085 as tb1_G0E085"
        pSql_Select_Str += ",tb1.G0E090 as tb1_G0E090"
        pSql_Select_Str += ",tb1.G0E182 as tb1_G0E182"
        pSql_Select_Str += ",tb1.G0E144 as tb1_G0E144"
        ' The rate and message columns follow the report figures and come from the same row.
        pSql_Select_Str += ",tb1.RITU01 as tb1_RITU01"
        pSql_Select_Str += ",tb1.RITU02 as tb1_RITU02"
        pSql_Select_Str += ",tb1.RITU03 as tb1_RITU03"
        pSql_Select_Str += ",tb1.MSG101 as tb1_MSG101"
        pSql_Select_Str += ",tb1.MSG102 as tb1_MSG102"
        pSql_Select_Str += ",tb1.MSG103 as tb1_MSG103"
        pSql_Select_Str += ",tb1.UPDCHK as tb1_UPDCHK"
        ' This is a single table with no join, so the result only has rows that exist in GETUE0
        ' for the filter.
        pSql_Select_Str += " from GETUE0 as tb1"
        ' NENDO and TUKI are compared as quoted literals. Their text is whatever VB's
        ' Date-to-String conversion produces, so the match relies on that rendering agreeing with
        ' how the columns are stored or parsed.
        pSql_Select_Str += "  where tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                & "  and  tb1.HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                                & "  and  tb1.NENDO = '" & Me.gﾈﾝﾄﾞ & "'" _
                                & "  and  tb1.TUKI = '" & Me.gﾈﾝｹﾞﾂ & "'"
        pSql_Select_Str += ";"

        Return pSql_Select_Str
    End Function

End Class
