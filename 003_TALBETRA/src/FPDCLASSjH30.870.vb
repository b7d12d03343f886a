' Loads the rows for one year, one TCD code and one DIV value from a table and appends each row as
' a new record to the shared array JBNWK, counting records in OUTCNT. The four functions follow
' one pattern. They differ only in the column group they select (JB108x, JB109x, JB110x, JB111x),
' the two-digit suffix written into the record key (08 to 11), and, for JB52FD11, the table
' JB050012. Each call grows JBNWK past the current OUTCNT, so calling several in sequence appends
' their results one after another. Nothing here resets OUTCNT or JBNWK.
Imports TALBETRA.CmnMod
Imports TALBETRA.clsDbAccess
Imports TALBETRA.CmnConst
Imports TALBETRA.CmnLog
Imports iTextSharp.text
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf.draw

Partial Public Class FPDCLASSjH30

    '=======================================================================
    '機能: 事業(各月別)を取得する()
    '
    '引数: pDIV:1:当月実績、2:前月実績、3:累計実績、4:当月目標、5,6:当月目標
    '     pﾈﾝﾄﾞ:年度
    '     pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ:
    '
    '戻り値:True=正常、False=異常
    '
    '=======================================================================
    Public Function JB52FD08(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません

        ' The reader is declared outside the Try so the Finally block can dispose it even when the
        ' query throws.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1081 As tb1_JB1081"
        strSQL += ", tb1.JB1082 As tb1_JB1082"
        strSQL += ", tb1.JB1083 As tb1_JB1083"
        strSQL += ", tb1.JB1085 As tb1_JB1085"
        strSQL += ", tb1.JB1086 As tb1_JB1086"
        strSQL += ", tb1.DIV As tb1_DIV"
        strSQL += ", tb1.JB1087 As tb1_JB1087"
        strSQL += ", tb1.JB1088 As tb1_JB1088"
        strSQL += ", tb1.JB1089 As tb1_JB1089"
        strSQL += " from JB05001 As tb1 "
        ' The year is embedded as a quoted string with each single quote doubled, so an input like
        ' 20'23 becomes '20''23' and stays one literal.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads the leading number of the text, so "13" and "13abc" both filter on TCD=13, and
        ' text with no leading digits filters on TCD=0.
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' pDIV is an Integer, so it is inserted without quotes. Every returned row therefore has
        ' DIV equal to pDIV, and that value later decides slots 9 and 10.
        strSQL += "   and   tb1.DIV=" & pDIV

#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        ' The result starts False, but a failure inside Try is rethrown rather than returned, so a
        ' caller sees either True or an exception.
        JB52FD08 = False
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        Try
            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is appended and OUTCNT stays unchanged, yet the
            ' function still returns True.
            If dbReader.HasRows Then
                While dbReader.Read() = True

                    ' NENDO is converted to a Date here and only its four-digit year is used for
                    ' the key below, so the stored value must be convertible to a date.
                    Dim wyear As Date = dbReader("tb1_NENDO")
                    ' Maps HCD to one key digit: 999 gives 9, 888 gives 8, and 0 or any other code
                    ' gives 0, so different ordinary HCD values share digit 0 in the key.
                    Dim whcd As String = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' Fixed two-digit suffix marking records built from this function's column
                    ' group, here "08".
                    Dim wjno As String = Integer.Parse(8).ToString("00")

                    ' OUTCNT is incremented before use, so each new record lands one index past
                    ' the previous one and earlier records are not overwritten.
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, which is why the record
                    ' index is the second subscript. The first dimension keeps 201 slots, though
                    ' only slots 0 to 11 are filled here.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    ' Codes are zero-padded, for example TCD 5 becomes "05" and HCD 7 becomes
                    ' "007".
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    ' Builds the record key as year, two-digit TCD, HCD digit and suffix. A NENDO
                    ' in 2023 with TCD 13 and HCD 999 gives "2023" & "13" & "9" & "08" =
                    ' "202313908".
                    JBNWK(3, OUTCNT) = wyear.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & whcd & wjno
                    ' Slots 4 to 8 take the group's fields ending in 1, 2, 3, 5 and 6. The field
                    ' ending in 4 is not read.
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB1081")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB1082")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB1083")
                    JBNWK(7, OUTCNT) = dbReader("tb1_JB1085")
                    JBNWK(8, OUTCNT) = dbReader("tb1_JB1086")
                    ' Slot 9 keeps JB1087 only for DIV 1, 4, 5 or 6; for DIV 2 or 3 it is stored
                    ' as 0.
                    JBNWK(9, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4 Or dbReader("tb1_DIV") = 5 Or dbReader("tb1_DIV") = 6, dbReader("tb1_JB1087"), 0)
                    ' Slot 10 is narrower: JB1088 is kept only for DIV 1 or 4, so DIV 5 keeps slot
                    ' 9 but zeroes slot 10.
                    JBNWK(10, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4, dbReader("tb1_JB1088"), 0)
                    JBNWK(11, OUTCNT) = dbReader("tb1_JB1089")
                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the function name so the caller can tell which column group failed.
            Throw New Exception("JB52FD08 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike. The Nothing check covers a throw from ExecuteSql2
            ' before the reader is assigned.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Reached only when the query and every row conversion succeeded.
        JB52FD08 = True
    End Function
    '=======================================================================
    '機能: 事業(各月別)を取得する()
    '
    '引数: pDIV:1:当月実績、2:前月実績、3:累計実績、4:当月目標、5,6:当月目標
    '     pﾈﾝﾄﾞ:年度
    '     pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ:
    '
    '戻り値:True=正常、False=異常
    '
    '=======================================================================
    Public Function JB52FD09(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません

        ' Same flow as JB52FD08, applied to the JB109x column group of JB05001.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1091 As tb1_JB1091"
        strSQL += ", tb1.JB1092 As tb1_JB1092"
        strSQL += ", tb1.JB1093 As tb1_JB1093"
        strSQL += ", tb1.JB1095 As tb1_JB1095"
        strSQL += ", tb1.JB1096 As tb1_JB1096"
        strSQL += ", tb1.DIV As tb1_DIV"
        strSQL += ", tb1.JB1097 As tb1_JB1097"
        strSQL += ", tb1.JB1098 As tb1_JB1098"
        strSQL += ", tb1.JB1099 As tb1_JB1099"
        strSQL += " from JB05001 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSQL += "   and   tb1.DIV=" & pDIV

#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        JB52FD09 = False
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        Try
            dbReader = dbj.ExecuteSql2(strSQL)

            If dbReader.HasRows Then
                While dbReader.Read() = True

                    Dim wyear As Date = dbReader("tb1_NENDO")
                    Dim whcd As String = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' Suffix "09" keeps these keys apart from JB52FD08's keys for the same year,
                    ' TCD and HCD.
                    Dim wjno As String = Integer.Parse(9).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    ' Example: a NENDO in 2023 with TCD 13 and HCD 888 gives "202313809".
                    JBNWK(3, OUTCNT) = wyear.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & whcd & wjno
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB1091")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB1092")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB1093")
                    JBNWK(7, OUTCNT) = dbReader("tb1_JB1095")
                    JBNWK(8, OUTCNT) = dbReader("tb1_JB1096")
                    ' Same DIV rule as slot 9 in JB52FD08, applied to JB1097; DIV 2 or 3 stores 0.
                    JBNWK(9, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4 Or dbReader("tb1_DIV") = 5 Or dbReader("tb1_DIV") = 6, dbReader("tb1_JB1097"), 0)
                    ' JB1098 is zeroed unless DIV is 1 or 4.
                    JBNWK(10, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4, dbReader("tb1_JB1098"), 0)
                    JBNWK(11, OUTCNT) = dbReader("tb1_JB1099")
                End While
            End If

        Catch ex As Exception
            ' The prefix "JB52FD09" identifies this column group in the rethrown message.
            Throw New Exception("JB52FD09 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Returned even when no rows matched, so True does not mean records were added.
        JB52FD09 = True
    End Function
    '=======================================================================
    '機能: 事業(各月別)を取得する()
    '
    '引数: pDIV:1:当月実績、2:前月実績、3:累計実績、4:当月目標、5,6:当月目標
    '     pﾈﾝﾄﾞ:年度
    '     pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ:
    '
    '戻り値:True=正常、False=異常
    '
    '=======================================================================
    Public Function JB52FD10(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません

        ' Same flow again, for the JB110x column group of JB05001.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1101 As tb1_JB1101"
        strSQL += ", tb1.JB1102 As tb1_JB1102"
        strSQL += ", tb1.JB1103 As tb1_JB1103"
        strSQL += ", tb1.JB1105 As tb1_JB1105"
        strSQL += ", tb1.JB1106 As tb1_JB1106"
        strSQL += ", tb1.DIV As tb1_DIV"
        strSQL += ", tb1.JB1107 As tb1_JB1107"
        strSQL += ", tb1.JB1108 As tb1_JB1108"
        strSQL += ", tb1.JB1109 As tb1_JB1109"
        strSQL += " from JB05001 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSQL += "   and   tb1.DIV=" & pDIV

#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        JB52FD10 = False
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        Try
            dbReader = dbj.ExecuteSql2(strSQL)

            If dbReader.HasRows Then
                While dbReader.Read() = True

                    Dim wyear As Date = dbReader("tb1_NENDO")
                    Dim whcd As String = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' Suffix "10" is already two digits, so the key keeps the same length as the
                    ' other groups' keys.
                    Dim wjno As String = Integer.Parse(10).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    ' Example: TCD 1 and HCD 0 in 2023 give "2023" & "01" & "0" & "10" =
                    ' "202301010".
                    JBNWK(3, OUTCNT) = wyear.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & whcd & wjno
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB1101")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB1102")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB1103")
                    JBNWK(7, OUTCNT) = dbReader("tb1_JB1105")
                    JBNWK(8, OUTCNT) = dbReader("tb1_JB1106")
                    ' JB1107 is kept for DIV 1, 4, 5 or 6 and replaced by 0 otherwise.
                    JBNWK(9, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4 Or dbReader("tb1_DIV") = 5 Or dbReader("tb1_DIV") = 6, dbReader("tb1_JB1107"), 0)
                    ' JB1108 is kept only for DIV 1 or 4.
                    JBNWK(10, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4, dbReader("tb1_JB1108"), 0)
                    JBNWK(11, OUTCNT) = dbReader("tb1_JB1109")
                End While
            End If

        Catch ex As Exception
            ' The function name in the message tells this failure apart from the other three
            ' groups.
            Throw New Exception("JB52FD10 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JB52FD10 = True
    End Function
    '=======================================================================
    '機能: 事業(各月別)を取得する()
    '
    '引数: pDIV:1:当月実績、2:前月実績、3:累計実績、4:当月目標、5,6:当月目標
    '     pﾈﾝﾄﾞ:年度
    '     pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ:
    '
    '戻り値:True=正常、False=異常
    '
    '=======================================================================
    Public Function JB52FD11(ByVal pDIV As Integer, ByVal pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません

        ' Same flow for the JB111x column group.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.JB1111 As tb1_JB1111"
        strSQL += ", tb1.JB1112 As tb1_JB1112"
        strSQL += ", tb1.JB1113 As tb1_JB1113"
        strSQL += ", tb1.JB1115 As tb1_JB1115"
        strSQL += ", tb1.JB1116 As tb1_JB1116"
        strSQL += ", tb1.DIV As tb1_DIV"
        strSQL += ", tb1.JB1117 As tb1_JB1117"
        strSQL += ", tb1.JB1118 As tb1_JB1118"
        strSQL += ", tb1.JB1119 As tb1_JB1119"
        ' Unlike the other three functions, the rows here come from JB050012.
        strSQL += " from JB050012 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSQL += "   and   tb1.DIV=" & pDIV

#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        JB52FD11 = False
#Disable Warning BC42105 ' Function の戻り値はすべてのコード パスを通った後使用されません
        Try
            dbReader = dbj.ExecuteSql2(strSQL)

            If dbReader.HasRows Then
                While dbReader.Read() = True

                    Dim wyear As Date = dbReader("tb1_NENDO")
                    Dim whcd As String = If(dbReader("tb1_HCD") = 0, 0, If(dbReader("tb1_HCD") = 999, 9, If(dbReader("tb1_HCD") = 888, 8, 0)))
                    ' Suffix "11" ends the 08 to 11 sequence of record keys.
                    Dim wjno As String = Integer.Parse(11).ToString("00")

                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    JBNWK(0, OUTCNT) = dbReader("tb1_NENDO")
                    JBNWK(1, OUTCNT) = Integer.Parse(dbReader("tb1_TCD")).ToString("00")
                    JBNWK(2, OUTCNT) = Integer.Parse(dbReader("tb1_HCD")).ToString("000")
                    ' An HCD of 42 falls to digit 0, so 2023 with TCD 13 gives "202313011".
                    JBNWK(3, OUTCNT) = wyear.ToString("yyyy") & Val(dbReader("tb1_TCD")).ToString("00") & whcd & wjno
                    JBNWK(4, OUTCNT) = dbReader("tb1_JB1111")
                    JBNWK(5, OUTCNT) = dbReader("tb1_JB1112")
                    JBNWK(6, OUTCNT) = dbReader("tb1_JB1113")
                    JBNWK(7, OUTCNT) = dbReader("tb1_JB1115")
                    JBNWK(8, OUTCNT) = dbReader("tb1_JB1116")
                    ' JB1117 is kept for DIV 1, 4, 5 or 6 and replaced by 0 otherwise.
                    JBNWK(9, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4 Or dbReader("tb1_DIV") = 5 Or dbReader("tb1_DIV") = 6, dbReader("tb1_JB1117"), 0)
                    ' JB1118 is kept only for DIV 1 or 4.
                    JBNWK(10, OUTCNT) = If(dbReader("tb1_DIV") = 1 Or dbReader("tb1_DIV") = 4, dbReader("tb1_JB1118"), 0)
                    JBNWK(11, OUTCNT) = dbReader("tb1_JB1119")
                End While
            End If

        Catch ex As Exception
            ' The inner exception keeps the original error details under the "JB52FD11" prefix.
            Throw New Exception("JB52FD11 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' OUTCNT now counts every record appended, including those from earlier calls.
        JB52FD11 = True
    End Function
End Class
