' Builds the SQL text this page uses to read, add and update one GETUE0 row, keyed by the page's
' TCD, HCD, NENDO and TUKI fields. The SELECT places those keys directly in its text. The INSERT
' and UPDATE use ? placeholders instead and return their values through the ByRef prm array, so
' the caller must run the returned string with that array, in that order. The UPDATE writes
' gupdchk(0) as the new UPDCHK and matches a row only while its UPDCHK still equals gupdchk(1). An
' empty result therefore means no row had those keys and that check value. None of these functions
' runs a statement.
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

        ' The tb1 alias declared here is the qualifier used on every selected column and in the
        ' WHERE clause, so changing it means changing all of them.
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
        ' The string is returned without being run, so a caller that builds it but never executes
        ' it reads nothing.
        Return strSelect

    End Function

#End Region

    ''' <summary>
    ''' GETUE0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' Whatever array the caller passes in is discarded, because Sql_Insert_Prm replaces prm
        ' with a new six-element array built from the page fields.
        Return Sql_Insert_Prm("GETUE0", prm)
    End Function

    ''' <summary>
    ''' GETUE0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' Each pair is a column name and its value; the order of the pairs sets both the order of
        ' the SET placeholders and the order of their values in prm. A value that is a TextBox is
        ' parsed to Decimal, anything else is passed as it stands, so the three MSG columns
        ' receive the text boxes' strings. gupdchk(1) is the UPDCHK value read earlier and serves
        ' as the match condition, while Sql_Update_Prm writes gupdchk(0) as the replacement.
        Return Sql_Update_Prm("GETUE0", New Object(,) {
            {"G0E004", E04},
            {"G0E008", E08},
            {"G0E012", E12},
            {"G0E016", E16},
            {"G0E162", E162},
            {"G0E020", E20},
            {"G0E165", E165},
            {"G0E156", E156},
            {"G0E040", E40},
            {"G0E027", E27},
            {"G0E041", E41},
            {"G0E028", E28},
            {"G0E042", E42},
            {"G0E029", E29},
            {"G0E043", E43},
            {"G0E030", E30},
            {"G0E177", E177},
            {"G0E136", E136},
            {"G0E044", E44},
            {"G0E045", E45},
            {"G0E046", E46},
            {"G0E047", E47},
            {"G0E048", E48},
            {"G0E049", E49},
            {"G0E050", E50},
            {"G0E051", E51},
            {"G0E052", E52},
            {"G0E137", E137},
            {"G0E054", E54},
            {"G0E055", E55},
            {"G0E056", E56},
            {"G0E057", E57},
            {"G0E058", E58},
            {"G0E138", E138},
            {"G0E060", E60},
            {"G0E061", E61},
            {"G0E062", E62},
            {"G0E063", E63},
            {"G0E064", E64},
            {"G0E139", E139},
            {"G0E066", E66},
            {"G0E067", E67},
            {"G0E068", E68},
            {"G0E069", E69},
            {"G0E070", E70},
            {"G0E071", E71},
            {"G0E072", E72},
            {"G0E073", E73},
            {"G0E074", E74},
            {"G0E075", E75},
            {"G0E076", E76},
            {"G0E077", E77},
            {"G0E078", E78},
            {"G0E079", E79},
            {"G0E080", E80},
            {"G0E081", E81},
            {"G0E082", E82},
            {"G0E083", E83},
            {"G0E084", E84},
            {"G0E085", E85},
            {"G0E086", E86},
            {"G0E087", E87},
            {"G0E088", E88},
            {"G0E089", E89},
            {"G0E090", E90},
            {"G0E178", E178},
            {"G0E179", E179},
            {"G0E180", E180},
            {"G0E181", E181},
            {"G0E182", E182},
            {"G0E140", E140},
            {"G0E141", E141},
            {"G0E142", E142},
            {"G0E143", E143},
            {"G0E144", E144},
            {"RITU01", E率1},
            {"RITU02", E率2},
            {"RITU03", E率3},
            {"G0E148", YB9_1},
            {"G0E149", YB9_2},
            {"G0E150", YB10_1},
            {"G0E147", YB10_2},
            {"MSG101", 備考１01.Text},
            {"MSG102", 備考１02.Text},
            {"MSG103", 備考１03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The six values fill the six ? placeholders in the column order NENDO, TUKI, TCD, HCD,
        ' DIV, CHKKEY. Here the two Date fields are sent as parameters, not as the
        ' culture-formatted text the SELECT builds.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        ' SEL and CDATE take fixed SQL expressions rather than placeholders, so they do not appear
        ' in prm. tbl is concatenated into the text as given, which is why the only caller shown
        ' passes a fixed table name.
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The first placeholder is the new UPDCHK, which is why the parameter list starts with
        ' gupdchk(0) before any column value.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' GetUpperBound(0) is the index of the last pair. For two pairs {"A", a TextBox holding 5}
        ' and {"B", "x"}, the loop adds ", A = ?, B = ?" and appends 5D and "x" after gupdchk(0).
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' Decimal.Parse uses the current culture, and empty or non-numeric box text throws.
            ' That exception leaves prm unchanged and no SQL is returned.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The UPDATE sits inside a WITH so that its RETURNING rows can be read back through the
        ' outer SELECT. A row is updated only if its UPDCHK still equals oldchk, so an empty
        ' result means another write changed the check value or the row is missing.
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' These five values must follow the column values in exactly this order, matching TCD,
        ' HCD, NENDO, TUKI and the old UPDCHK in the WHERE clause. Continuing the two-pair
        ' example, prm becomes {gupdchk(0), 5D, "x", TCD, HCD, NENDO, TUKI, oldchk}.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        ' prm is replaced with a new array whose length is one plus the number of pairs plus five,
        ' so it always matches the placeholder count of the returned string.
        prm = p.ToArray
        Return Sql
    End Function

End Class
