' Rebuilds one prefecture's combined record (office code 999) in JBNC12 for the current year from
' the per-office rows of JISNC12. JBC12集1 sums each column over offices 1 to 299 that have J_ADD =
' 1 in 報告マスタ and derives a subtotal per column group. It then deletes the old 999 row and inserts
' the new one, or only deletes it when no office qualifies. Year and prefecture come from the
' shared values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before the call, and every statement
' runs through db.
Imports System.Data.SqlClient
Imports TALBETRA.ClsCalc
Imports System.Text.RegularExpressions

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True whenever it returns normally. Any failure while reading, deleting or inserting
    ''' is rethrown, so the initial False in updFLG is never returned.
    ''' </summary>
    Public Function JBC12集1() As Boolean

        ' Declared outside the Try so that the Finally block can dispose it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim updFLG As Boolean = False
        Dim selXML As String
        Dim insXML As String
        Dim delXML As String
        ' Value for the DIV column of the inserted row. It is appended without quotes, so the SQL
        ' text carries the literal 01.
        Dim FLG_CALC As String = "01"
        ' The key is a four-digit year, six zeros, a two-digit prefecture and 99901. For
        ' prefecture 7 it is yyyy + "000000" + "07" + "99901", 17 characters. d2 pads single
        ' digits, so the key length stays fixed for prefectures below 100.
        Dim chkKey As String = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + "99901"

        '道府県統合レコードは常に最新
        delXML = "delete from JBNC12"
        ' Matches only the hcd 999 row for this year and prefecture, so per-office rows are
        ' untouched. The statement is built here but runs only inside the Try.
        delXML = delXML & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = 999;"

        selXML = "select "

        selXML = selXML & " NENDO as tb1_NENDO "
        selXML = selXML & ",TCD   as tb1_TCD "

        ' J1042 is summed and stored but is left out of the group 1 subtotal. The other groups
        ' have no 42 column.
        selXML = selXML & ",sum(J1014) as tb1_J1014"
        selXML = selXML & ",sum(J1015) as tb1_J1015"
        selXML = selXML & ",sum(J1016) as tb1_J1016"
        selXML = selXML & ",sum(J1017) as tb1_J1017"
        selXML = selXML & ",sum(J1018) as tb1_J1018"
        selXML = selXML & ",sum(J1040) as tb1_J1040"
        selXML = selXML & ",sum(J1041) as tb1_J1041"
        selXML = selXML & ",sum(J1042) as tb1_J1042"

        selXML = selXML & ",sum(J2014) as tb1_J2014"
        selXML = selXML & ",sum(J2015) as tb1_J2015"
        selXML = selXML & ",sum(J2016) as tb1_J2016"
        selXML = selXML & ",sum(J2017) as tb1_J2017"
        selXML = selXML & ",sum(J2018) as tb1_J2018"
        selXML = selXML & ",sum(J2040) as tb1_J2040"
        selXML = selXML & ",sum(J2041) as tb1_J2041"

        selXML = selXML & ",sum(J3014) as tb1_J3014"
        selXML = selXML & ",sum(J3015) as tb1_J3015"
        selXML = selXML & ",sum(J3016) as tb1_J3016"
        selXML = selXML & ",sum(J3017) as tb1_J3017"
        selXML = selXML & ",sum(J3018) as tb1_J3018"
        selXML = selXML & ",sum(J3040) as tb1_J3040"
        selXML = selXML & ",sum(J3041) as tb1_J3041"

        selXML = selXML & ",sum(J4014) as tb1_J4014"
        selXML = selXML & ",sum(J4015) as tb1_J4015"
        selXML = selXML & ",sum(J4016) as tb1_J4016"
        selXML = selXML & ",sum(J4017) as tb1_J4017"
        selXML = selXML & ",sum(J4018) as tb1_J4018"
        selXML = selXML & ",sum(J4040) as tb1_J4040"
        selXML = selXML & ",sum(J4041) as tb1_J4041"

        selXML = selXML & ",sum(J6014) as tb1_J6014"
        selXML = selXML & ",sum(J6015) as tb1_J6015"
        selXML = selXML & ",sum(J6016) as tb1_J6016"
        selXML = selXML & ",sum(J6017) as tb1_J6017"
        selXML = selXML & ",sum(J6018) as tb1_J6018"
        selXML = selXML & ",sum(J6040) as tb1_J6040"
        selXML = selXML & ",sum(J6041) as tb1_J6041"

        ' Group 7 contributes a single column and gets no subtotal.
        selXML = selXML & ",sum(J7014) as tb1_J7014"

        selXML = selXML & " from JISNC12 as tb1"

        ' The HCD range 1 to 299 excludes 999, so the combined row never feeds its own sums. An
        ' office with no 報告マスタ row makes the subquery NULL, which fails = 1, so that office drops
        ' out. Year and prefecture are both fixed here, so grouping by them yields at most one
        ' row.
        selXML = selXML & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                                " and  tb1.HCD between 001 and 299 " &
                                " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 group by nendo, tcd;"

        Try
            ' The delete runs after the sums have been read, just before the insert. If no office
            ' qualifies, the combined record is still removed and nothing replaces it.

            dr = db.ExecuteSql2(selXML)

            ' When no office qualifies, the grouped query returns no rows rather than a row of
            ' NULL sums, so control goes to the Else branch.
            If (dr.HasRows = True) Then
                ' One Read is enough because the query returns at most one row.
                dr.Read()

                ' If every value of a column is NULL, its sum is NULL and this conversion throws.
                ' Control then reaches the Catch before either the delete or the insert has run.
                Dim tb1_J1014 As Decimal = dr("tb1_J1014")
                Dim tb1_J1015 As Decimal = dr("tb1_J1015")
                Dim tb1_J1016 As Decimal = dr("tb1_J1016")
                Dim tb1_J1017 As Decimal = dr("tb1_J1017")
                Dim tb1_J1018 As Decimal = dr("tb1_J1018")
                Dim tb1_J1040 As Decimal = dr("tb1_J1040")
                Dim tb1_J1041 As Decimal = dr("tb1_J1041")
                Dim tb1_J1042 As Decimal = dr("tb1_J1042")
                ' Subtotal of seven columns, J1014 to J1018 plus J1040 and J1041, stored as
                ' JB1019. For example, values 1 to 7 with J1042 = 100 give 28.
                Dim tb1_J1016_ As Decimal = tb1_J1014 + tb1_J1015 + tb1_J1016 + tb1_J1017 + tb1_J1018 + tb1_J1040 + tb1_J1041

                Dim tb1_J2014 As Decimal = dr("tb1_J2014")
                Dim tb1_J2015 As Decimal = dr("tb1_J2015")
                Dim tb1_J2016 As Decimal = dr("tb1_J2016")
                Dim tb1_J2017 As Decimal = dr("tb1_J2017")
                Dim tb1_J2018 As Decimal = dr("tb1_J2018")
                Dim tb1_J2040 As Decimal = dr("tb1_J2040")
                Dim tb1_J2041 As Decimal = dr("tb1_J2041")
                ' The same seven-column subtotal for group 2, stored as JB2019. Groups 3, 4 and 6
                ' below follow the same pattern.
                Dim tb1_J2019 As Decimal = tb1_J2014 + tb1_J2015 + tb1_J2016 + tb1_J2017 + tb1_J2018 + tb1_J2040 + tb1_J2041

                Dim tb1_J3014 As Decimal = dr("tb1_J3014")
                Dim tb1_J3015 As Decimal = dr("tb1_J3015")
                Dim tb1_J3016 As Decimal = dr("tb1_J3016")
                Dim tb1_J3017 As Decimal = dr("tb1_J3017")
                Dim tb1_J3018 As Decimal = dr("tb1_J3018")
                Dim tb1_J3040 As Decimal = dr("tb1_J3040")
                Dim tb1_J3041 As Decimal = dr("tb1_J3041")
                Dim tb1_J3019 As Decimal = tb1_J3014 + tb1_J3015 + tb1_J3016 + tb1_J3017 + tb1_J3018 + tb1_J3040 + tb1_J3041

                Dim tb1_J4014 As Decimal = dr("tb1_J4014")
                Dim tb1_J4015 As Decimal = dr("tb1_J4015")
                Dim tb1_J4016 As Decimal = dr("tb1_J4016")
                Dim tb1_J4017 As Decimal = dr("tb1_J4017")
                Dim tb1_J4018 As Decimal = dr("tb1_J4018")
                Dim tb1_J4040 As Decimal = dr("tb1_J4040")
                Dim tb1_J4041 As Decimal = dr("tb1_J4041")
                Dim tb1_J4019 As Decimal = tb1_J4014 + tb1_J4015 + tb1_J4016 + tb1_J4017 + tb1_J4018 + tb1_J4040 + tb1_J4041

                Dim tb1_J6014 As Decimal = dr("tb1_J6014")
                Dim tb1_J6015 As Decimal = dr("tb1_J6015")
                Dim tb1_J6016 As Decimal = dr("tb1_J6016")
                Dim tb1_J6017 As Decimal = dr("tb1_J6017")
                Dim tb1_J6018 As Decimal = dr("tb1_J6018")
                Dim tb1_J6040 As Decimal = dr("tb1_J6040")
                Dim tb1_J6041 As Decimal = dr("tb1_J6041")
                Dim tb1_J6019 As Decimal = tb1_J6014 + tb1_J6015 + tb1_J6016 + tb1_J6017 + tb1_J6018 + tb1_J6040 + tb1_J6041

                Dim tb1_J7014 As Decimal = dr("tb1_J7014")

                ' The column list and the values list are matched by position. Adding, removing or
                ' reordering a column must change both lists at the same place.
                insXML = "insert into JBNC12("
                insXML = insXML & "  NENDO"
                insXML = insXML & " ,TUKI"
                insXML = insXML & " ,TCD"
                insXML = insXML & " ,HCD"
                insXML = insXML & " ,DIV"
                insXML = insXML & " ,CHKKEY"

                insXML = insXML & " ,JB1014"
                insXML = insXML & " ,JB1015"
                insXML = insXML & " ,JB1016"
                insXML = insXML & " ,JB1017"
                insXML = insXML & " ,JB1018"
                insXML = insXML & " ,JB1040"
                insXML = insXML & " ,JB1041"
                insXML = insXML & " ,JB1042"
                insXML = insXML & " ,JB1019"

                insXML = insXML & " ,JB2014"
                insXML = insXML & " ,JB2015"
                insXML = insXML & " ,JB2016"
                insXML = insXML & " ,JB2017"
                insXML = insXML & " ,JB2018"
                insXML = insXML & " ,JB2040"
                insXML = insXML & " ,JB2041"
                insXML = insXML & " ,JB2019"

                insXML = insXML & " ,JB3014"
                insXML = insXML & " ,JB3015"
                insXML = insXML & " ,JB3016"
                insXML = insXML & " ,JB3017"
                insXML = insXML & " ,JB3018"
                insXML = insXML & " ,JB3040"
                insXML = insXML & " ,JB3041"
                insXML = insXML & " ,JB3019"

                insXML = insXML & " ,JB4014"
                insXML = insXML & " ,JB4015"
                insXML = insXML & " ,JB4016"
                insXML = insXML & " ,JB4017"
                insXML = insXML & " ,JB4018"
                insXML = insXML & " ,JB4040"
                insXML = insXML & " ,JB4041"
                insXML = insXML & " ,JB4019"

                insXML = insXML & " ,JB6014"
                insXML = insXML & " ,JB6015"
                insXML = insXML & " ,JB6016"
                insXML = insXML & " ,JB6017"
                insXML = insXML & " ,JB6018"
                insXML = insXML & " ,JB6040"
                insXML = insXML & " ,JB6041"
                insXML = insXML & " ,JB6019"

                insXML = insXML & " ,JB7014"

                insXML = insXML & ")"

                insXML = insXML & " values("
                ' NENDO is quoted and TCD is not, matching how the where clause compares them.
                ' TUKI is always null for the combined record.
                insXML = insXML & " '" & dr("tb1_NENDO") & "'"
                insXML = insXML & ",null"
                insXML = insXML & "," & dr("tb1_TCD")
                ' Fixed office code 999, the same row that delXML removes.
                insXML = insXML & "," & 999
                insXML = insXML & "," & FLG_CALC
                insXML = insXML & ",'" & chkKey & "'"

                ' Each Decimal is turned into SQL text by string concatenation in the order the
                ' columns were listed.
                insXML = insXML & "," & tb1_J1014
                insXML = insXML & "," & tb1_J1015
                insXML = insXML & "," & tb1_J1016
                insXML = insXML & "," & tb1_J1017
                insXML = insXML & "," & tb1_J1018
                insXML = insXML & "," & tb1_J1040
                insXML = insXML & "," & tb1_J1041
                insXML = insXML & "," & tb1_J1042
                insXML = insXML & "," & tb1_J1016_

                insXML = insXML & "," & tb1_J2014
                insXML = insXML & "," & tb1_J2015
                insXML = insXML & "," & tb1_J2016
                insXML = insXML & "," & tb1_J2017
                insXML = insXML & "," & tb1_J2018
                insXML = insXML & "," & tb1_J2040
                insXML = insXML & "," & tb1_J2041
                insXML = insXML & "," & tb1_J2019

                insXML = insXML & "," & tb1_J3014
                insXML = insXML & "," & tb1_J3015
                insXML = insXML & "," & tb1_J3016
                insXML = insXML & "," & tb1_J3017
                insXML = insXML & "," & tb1_J3018
                insXML = insXML & "," & tb1_J3040
                insXML = insXML & "," & tb1_J3041
                insXML = insXML & "," & tb1_J3019

                insXML = insXML & "," & tb1_J4014
                insXML = insXML & "," & tb1_J4015
                insXML = insXML & "," & tb1_J4016
                insXML = insXML & "," & tb1_J4017
                insXML = insXML & "," & tb1_J4018
                insXML = insXML & "," & tb1_J4040
                insXML = insXML & "," & tb1_J4041
                insXML = insXML & "," & tb1_J4019

                insXML = insXML & "," & tb1_J6014
                insXML = insXML & "," & tb1_J6015
                insXML = insXML & "," & tb1_J6016
                insXML = insXML & "," & tb1_J6017
                insXML = insXML & "," & tb1_J6018
                insXML = insXML & "," & tb1_J6040
                insXML = insXML & "," & tb1_J6041
                insXML = insXML & "," & tb1_J6019

                insXML = insXML & "," & tb1_J7014

                insXML = insXML & ");"

                ' The delete runs just before the insert, so a rerun replaces the combined row
                ' instead of adding a second one.
                db.ExecuteSql(delXML)
                db.ExecuteSql(insXML)

            Else
                db.ExecuteSql(delXML)
            End If

            ' Reached only after the statements of either branch have completed without an
            ' exception.
            updFLG = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JBC12集1 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 throws before dr is assigned.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return updFLG

    End Function

End Class
