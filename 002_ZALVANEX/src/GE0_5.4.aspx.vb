Partial Public Class GE0画5
    Inherits System.Web.UI.Page

#Region "宣言"

#End Region

#Region "SQL文の設定"

    ''' <summary>
    ''' Builds one SELECT over GETUE0 that returns the rows matching one TCD, HCD, NENDO and TUKI.
    ''' The function only builds the text and never runs it.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSelect As String

        strSelect = ""
        strSelect = "select "
        ' Every column is aliased with a tb1_ prefix, so code reading the result must use these
        ' alias names. Renaming or dropping an alias changes what a reader of the result finds.
        strSelect = strSelect & " tb1.NENDO as tb1_NENDO"

        strSelect = strSelect & ",tb1.TUKI as tb1_TUKI"
        strSelect = strSelect & ",tb1.TCD as tb1_TCD"
        strSelect = strSelect & ",tb1.HCD as tb1_HCD"
        strSelect = strSelect & ",tb1.G0E027 as tb1_G0E027"
        strSelect = strSelect & ",tb1.G0E029 as tb1_G0E029"
        strSelect = strSelect & ",tb1.G0E028 as tb1_G0E028"
        strSelect = strSelect & ",tb1.G0E040 as tb1_G0E040"
        strSelect = strSelect & ",tb1.G0E041 as tb1_G0E041"
        strSelect = strSelect & ",tb1.G0E043 as tb1_G0E043"
        strSelect = strSelect & ",tb1.G0E045 as tb1_G0E045"
        strSelect = strSelect & ",tb1.G0E136 as tb1_G0E136"
        strSelect = strSelect & ",tb1.G0E050 as tb1_G0E050"
        strSelect = strSelect & ",tb1.G0E051 as tb1_G0E051"
        strSelect = strSelect & ",tb1.G0E137 as tb1_G0E137"
        strSelect = strSelect & ",tb1.G0E049 as tb1_G0E049"
        strSelect = strSelect & ",tb1.G0E048 as tb1_G0E048"
        strSelect = strSelect & ",tb1.G0E054 as tb1_G0E054"
        strSelect = strSelect & ",tb1.G0E055 as tb1_G0E055"
        strSelect = strSelect & ",tb1.G0E056 as tb1_G0E056"
        strSelect = strSelect & ",tb1.G0E057 as tb1_G0E057"
        strSelect = strSelect & ",tb1.G0E138 as tb1_G0E138"
        strSelect = strSelect & ",tb1.G0E067 as tb1_G0E067"
        strSelect = strSelect & ",tb1.G0E068 as tb1_G0E068"
        strSelect = strSelect & ",tb1.G0E069 as tb1_G0E069"
        strSelect = strSelect & ",tb1.G0E066 as tb1_G0E066"
        strSelect = strSelect & ",tb1.G0E071 as tb1_G0E071"
        strSelect = strSelect & ",tb1.G0E072 as tb1_G0E072"
        strSelect = strSelect & ",tb1.G0E073 as tb1_G0E073"
        strSelect = strSelect & ",tb1.G0E074 as tb1_G0E074"
        strSelect = strSelect & ",tb1.G0E076 as tb1_G0E076"
        strSelect = strSelect & ",tb1.G0E077 as tb1_G0E077"
        strSelect = strSelect & ",tb1.G0E078 as tb1_G0E078"
        strSelect = strSelect & ",tb1.G0E079 as tb1_G0E079"
        strSelect = strSelect & ",tb1.G0E081 as tb1_G0E081"
        strSelect = strSelect & ",tb1.G0E082 as tb1_G0E082"
        strSelect = strSelect & ",tb1.G0E083 as tb1_G0E083"
        strSelect = strSelect & ",tb1.G0E084 as tb1_G0E084"
        strSelect = strSelect & ",tb1.G0E086 as tb1_G0E086"
        strSelect = strSelect & ",tb1.G0E087 as tb1_G0E087"
        strSelect = strSelect & ",tb1.G0E088 as tb1_G0E088"
        strSelect = strSelect & ",tb1.G0E089 as tb1_G0E089"
        strSelect = strSelect & ",tb1.G0E140 as tb1_G0E140"
        strSelect = strSelect & ",tb1.G0E141 as tb1_G0E141"
        strSelect = strSelect & ",tb1.G0E142 as tb1_G0E142"
        strSelect = strSelect & ",tb1.G0E143 as tb1_G0E143"
        strSelect = strSelect & ",tb1.G0E148 as tb1_G0E148"
        strSelect = strSelect & ",tb1.G0E149 as tb1_G0E149"
        strSelect = strSelect & ",tb1.G0E150 as tb1_G0E150"
        strSelect = strSelect & ",tb1.G0E147 as tb1_G0E147"
        strSelect = strSelect & ",tb1.G0E004 as tb1_G0E004"
        strSelect = strSelect & ",tb1.G0E008 as tb1_G0E008"
        strSelect = strSelect & ",tb1.G0E016 as tb1_G0E016"
        strSelect = strSelect & ",tb1.G0E012 as tb1_G0E012"
        strSelect = strSelect & ",tb1.G0E046 as tb1_G0E046"
        strSelect = strSelect & ",tb1.G0E156 as tb1_G0E156"
        strSelect = strSelect & ",tb1.G0E162 as tb1_G0E162"
        strSelect = strSelect & ",tb1.G0E177 as tb1_G0E177"
        strSelect = strSelect & ",tb1.G0E178 as tb1_G0E178"
        strSelect = strSelect & ",tb1.G0E179 as tb1_G0E179"
        strSelect = strSelect & ",tb1.G0E180 as tb1_G0E180"
        strSelect = strSelect & ",tb1.G0E181 as tb1_G0E181"
        strSelect = strSelect & ",tb1.G0E020 as tb1_G0E020"
        strSelect = strSelect & ",tb1.G0E165 as tb1_G0E165"
        strSelect = strSelect & ",tb1.G0E042 as tb1_G0E042"
        strSelect = strSelect & ",tb1.G0E030 as tb1_G0E030"
        strSelect = strSelect & ",tb1.G0E044 as tb1_G0E044"
        strSelect = strSelect & ",tb1.G0E047 as tb1_G0E047"
        strSelect = strSelect & ",tb1.G0E052 as tb1_G0E052"
        strSelect = strSelect & ",tb1.G0E058 as tb1_G0E058"
        strSelect = strSelect & ",tb1.G0E060 as tb1_G0E060"
        strSelect = strSelect & ",tb1.G0E061 as tb1_G0E061"
        strSelect = strSelect & ",tb1.G0E062 as tb1_G0E062"
        strSelect = strSelect & ",tb1.G0E063 as tb1_G0E063"
        strSelect = strSelect & ",tb1.G0E064 as tb1_G0E064"
        strSelect = strSelect & ",tb1.G0E139 as tb1_G0E139"
        strSelect = strSelect & ",tb1.G0E070 as tb1_G0E070"
        strSelect = strSelect & ",tb1.G0E075 as tb1_G0E075"
        strSelect = strSelect & ",tb1.G0E080 as tb1_G0E080"
        strSelect = strSelect & ",tb1.G0E085 as tb1_G0E085"
        strSelect = strSelect & ",tb1.G0E090 as tb1_G0E090"
        strSelect = strSelect & ",tb1.G0E182 as tb1_G0E182"
        strSelect = strSelect & ",tb1.G0E144 as tb1_G0E144"
        ' The rate, message and UPDCHK columns are read in the same query as the figures, so all
        ' of them come from the same rows.
        strSelect = strSelect & ",tb1.RITU01 as tb1_RITU01"
        strSelect = strSelect & ",tb1.RITU02 as tb1_RITU02"
        strSelect = strSelect & ",tb1.RITU03 as tb1_RITU03"
        strSelect = strSelect & ",tb1.MSG101 as tb1_MSG101"
        strSelect = strSelect & ",tb1.MSG102 as tb1_MSG102"
        strSelect = strSelect & ",tb1.MSG103 as tb1_MSG103"
        strSelect = strSelect & ",tb1.UPDCHK as tb1_UPDCHK"

        strSelect = strSelect & " from GETUE0 as tb1"

        ' The two Integer keys go into the SQL as bare numbers, while both Date fields go in as
        ' quoted text from Visual Basic's Date-to-String conversion. That text follows the current
        ' thread culture's date format and drops the time part when it is midnight, so the stored
        ' NENDO and TUKI values must match that exact text.
        strSelect = strSelect & "  where tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                              & " and tb1.HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                              & " and tb1.NENDO = '" & Me.gﾈﾝﾄﾞ & "'" _
                              & " and tb1.TUKI = '" & Me.gﾈﾝｹﾞﾂ & "'"

        ' The statement ends with a semicolon, so anything appended to this string afterwards
        ' becomes a separate statement.
        strSelect = strSelect & ";"
        Return strSelect

    End Function

#End Region

    ''' <summary>
    ''' GETUE0 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_01() As String
        Dim Sql As String

        Sql = "INSERT INTO GETUE0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"

        Return Sql
    End Function

    ''' <summary>
    ''' GETUE0 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String

        Sql = "UPDATE GETUE0 SET "
        Sql = Sql & " G0E004 =  " & Decimal.Parse(E04.Text).ToString
        Sql = Sql & ",G0E008 =  " & Decimal.Parse(E08.Text).ToString
        Sql = Sql & ",G0E012 =  " & Decimal.Parse(E12.Text).ToString
        Sql = Sql & ",G0E016 =  " & Decimal.Parse(E16.Text).ToString
        Sql = Sql & ",G0E162 =  " & Decimal.Parse(E162.Text).ToString
        Sql = Sql & ",G0E020 =  " & Decimal.Parse(E20.Text).ToString
        Sql = Sql & ",G0E165 =  " & Decimal.Parse(E165.Text).ToString
        Sql = Sql & ",G0E156 =  " & Decimal.Parse(E156.Text).ToString
        Sql = Sql & ",G0E040 =  " & Decimal.Parse(E40.Text).ToString
        Sql = Sql & ",G0E027 =  " & Decimal.Parse(E27.Text).ToString
        Sql = Sql & ",G0E041 =  " & Decimal.Parse(E41.Text).ToString
        Sql = Sql & ",G0E028 =  " & Decimal.Parse(E28.Text).ToString
        Sql = Sql & ",G0E042 =  " & Decimal.Parse(E42.Text).ToString
        Sql = Sql & ",G0E029 =  " & Decimal.Parse(E29.Text).ToString
        Sql = Sql & ",G0E043 =  " & Decimal.Parse(E43.Text).ToString
        Sql = Sql & ",G0E030 =  " & Decimal.Parse(E30.Text).ToString
        Sql = Sql & ",G0E177 =  " & Decimal.Parse(E177.Text).ToString
        Sql = Sql & ",G0E136 =  " & Decimal.Parse(E136.Text).ToString
        Sql = Sql & ",G0E044 =  " & Decimal.Parse(E44.Text).ToString
        Sql = Sql & ",G0E045 =  " & Decimal.Parse(E45.Text).ToString
        Sql = Sql & ",G0E046 =  " & Decimal.Parse(E46.Text).ToString
        Sql = Sql & ",G0E047 =  " & Decimal.Parse(E47.Text).ToString
        Sql = Sql & ",G0E048 =  " & Decimal.Parse(E48.Text).ToString
        Sql = Sql & ",G0E049 =  " & Decimal.Parse(E49.Text).ToString
        Sql = Sql & ",G0E050 =  " & Decimal.Parse(E50.Text).ToString
        Sql = Sql & ",G0E051 =  " & Decimal.Parse(E51.Text).ToString
        Sql = Sql & ",G0E052 =  " & Decimal.Parse(E52.Text).ToString
        Sql = Sql & ",G0E137 =  " & Decimal.Parse(E137.Text).ToString
        Sql = Sql & ",G0E054 =  " & Decimal.Parse(E54.Text).ToString
        Sql = Sql & ",G0E055 =  " & Decimal.Parse(E55.Text).ToString
        Sql = Sql & ",G0E056 =  " & Decimal.Parse(E56.Text).ToString
        Sql = Sql & ",G0E057 =  " & Decimal.Parse(E57.Text).ToString
        Sql = Sql & ",G0E058 =  " & Decimal.Parse(E58.Text).ToString
        Sql = Sql & ",G0E138 =  " & Decimal.Parse(E138.Text).ToString
        Sql = Sql & ",G0E060 =  " & Decimal.Parse(E60.Text).ToString
        Sql = Sql & ",G0E061 =  " & Decimal.Parse(E61.Text).ToString
        Sql = Sql & ",G0E062 =  " & Decimal.Parse(E62.Text).ToString
        Sql = Sql & ",G0E063 =  " & Decimal.Parse(E63.Text).ToString
        Sql = Sql & ",G0E064 =  " & Decimal.Parse(E64.Text).ToString
        Sql = Sql & ",G0E139 =  " & Decimal.Parse(E139.Text).ToString
        Sql = Sql & ",G0E066 =  " & Decimal.Parse(E66.Text).ToString
        Sql = Sql & ",G0E067 =  " & Decimal.Parse(E67.Text).ToString
        Sql = Sql & ",G0E068 =  " & Decimal.Parse(E68.Text).ToString
        Sql = Sql & ",G0E069 =  " & Decimal.Parse(E69.Text).ToString
        Sql = Sql & ",G0E070 =  " & Decimal.Parse(E70.Text).ToString
        Sql = Sql & ",G0E071 =  " & Decimal.Parse(E71.Text).ToString
        Sql = Sql & ",G0E072 =  " & Decimal.Parse(E72.Text).ToString
        Sql = Sql & ",G0E073 =  " & Decimal.Parse(E73.Text).ToString
        Sql = Sql & ",G0E074 =  " & Decimal.Parse(E74.Text).ToString
        Sql = Sql & ",G0E075 =  " & Decimal.Parse(E75.Text).ToString
        Sql = Sql & ",G0E076 =  " & Decimal.Parse(E76.Text).ToString
        Sql = Sql & ",G0E077 =  " & Decimal.Parse(E77.Text).ToString
        Sql = Sql & ",G0E078 =  " & Decimal.Parse(E78.Text).ToString
        Sql = Sql & ",G0E079 =  " & Decimal.Parse(E79.Text).ToString
        Sql = Sql & ",G0E080 =  " & Decimal.Parse(E80.Text).ToString
        Sql = Sql & ",G0E081 =  " & Decimal.Parse(E81.Text).ToString
        Sql = Sql & ",G0E082 =  " & Decimal.Parse(E82.Text).ToString
        Sql = Sql & ",G0E083 =  " & Decimal.Parse(E83.Text).ToString
        Sql = Sql & ",G0E084 =  " & Decimal.Parse(E84.Text).ToString
        Sql = Sql & ",G0E085 =  " & Decimal.Parse(E85.Text).ToString
        Sql = Sql & ",G0E086 =  " & Decimal.Parse(E86.Text).ToString
        Sql = Sql & ",G0E087 =  " & Decimal.Parse(E87.Text).ToString
        Sql = Sql & ",G0E088 =  " & Decimal.Parse(E88.Text).ToString
        Sql = Sql & ",G0E089 =  " & Decimal.Parse(E89.Text).ToString
        Sql = Sql & ",G0E090 =  " & Decimal.Parse(E90.Text).ToString
        Sql = Sql & ",G0E178 =  " & Decimal.Parse(E178.Text).ToString
        Sql = Sql & ",G0E179 =  " & Decimal.Parse(E179.Text).ToString
        Sql = Sql & ",G0E180 =  " & Decimal.Parse(E180.Text).ToString
        Sql = Sql & ",G0E181 =  " & Decimal.Parse(E181.Text).ToString
        Sql = Sql & ",G0E182 =  " & Decimal.Parse(E182.Text).ToString
        Sql = Sql & ",G0E140 =  " & Decimal.Parse(E140.Text).ToString
        Sql = Sql & ",G0E141 =  " & Decimal.Parse(E141.Text).ToString
        Sql = Sql & ",G0E142 =  " & Decimal.Parse(E142.Text).ToString
        Sql = Sql & ",G0E143 =  " & Decimal.Parse(E143.Text).ToString
        Sql = Sql & ",G0E144 =  " & Decimal.Parse(E144.Text).ToString
        Sql = Sql & ",RITU01 =  " & Decimal.Parse(E率1.Text).ToString
        Sql = Sql & ",RITU02 =  " & Decimal.Parse(E率2.Text).ToString
        Sql = Sql & ",RITU03 =  " & Decimal.Parse(E率3.Text).ToString
        Sql = Sql & ",G0E148 =  " & Decimal.Parse(YB9_1.Text).ToString
        Sql = Sql & ",G0E149 =  " & Decimal.Parse(YB9_2.Text).ToString
        Sql = Sql & ",G0E150 =  " & Decimal.Parse(YB10_1.Text).ToString
        Sql = Sql & ",G0E147 =  " & Decimal.Parse(YB10_2.Text).ToString
        Sql = Sql & ",MSG101 = '" & Replace(備考１01.Text, "'", "''") & "'"
        Sql = Sql & ",MSG102 = '" & Replace(備考１02.Text, "'", "''") & "'"
        Sql = Sql & ",MSG103 = '" & Replace(備考１03.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  NENDO = '" & gﾈﾝﾄﾞ & "'" & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql
    End Function

End Class
