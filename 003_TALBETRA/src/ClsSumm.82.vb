' Builds summary tables for one fiscal year and one prefecture code, both taken from shared
' variables. Each method concatenates SQL text, reads source rows through db.ExecuteSql2 and
' writes through db.ExecuteSql. JB55集1 spreads each qualifying source row into one JISY07WK row
' per non-zero item. JB55集3 groups JISY07WK2 by J0002 into rows of JB05051, and JB55集7 writes the
' same sums once more as prefecture totals on JB05052. JB56集0 clears JB05061, JB05062 and all of
' JISY07WK, then inserts the key row of JB05062; it and JB55集3 both overwrite the shared gchkkey.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsSumm
#Region "共通変数"

#End Region
#Region "JB集計"
#Region "35	重要設備への応急対策の実施状況"
    ''' <summary>
    ''' Copies the nine item slots of each selected JISY07002 row into JISY07WK. Each slot holds a
    ''' name (J30020n), a J0041 value (J30410n) and a J0045 value (J30450n).
    ''' </summary>
    Public Function JB55集1() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        Dim sqlstr As String
        Dim strIns As String

        Dim strsql As String = ""
        sqlstr = "Select"
        sqlstr &= " tb1.*"
        sqlstr &= " From JISY07002 As tb1"
        sqlstr &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        sqlstr &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Only HCD 1 to 299 with DIV 0 or 1 are read, and only where 報告マスタ has J_ADD = 1 for the
        ' same TCD and HCD.
        sqlstr &= "   And tb1.HCD Between 1 And 299"
        sqlstr &= "   And (tb1.DIV = 00 Or tb1.DIV = 01)"
        sqlstr &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        sqlstr &= " Order By tb1.HCD"
        sqlstr &= ";"
        Try
            dr = db.ExecuteSql2(sqlstr)

            If dr.HasRows = True Then
                Do While dr.Read = True
                    ' Inserts for one source row are batched into one string and sent in a single
                    ' call. The string is reset here so no statement repeats into the next row.
                    strIns = ""
                    strsql = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    ' The prefix is reused by every slot below. DIV is always written as 0
                    ' whatever the source DIV was, and J0040 is always an empty string.
                    strsql &= " Values('" & dr("NENDO") & "'," & dr("TCD") & "," & dr("HCD") & ",0,"
                    ''項目1
                    If dr("J304101") <> 0 Then
                        ' Quotes in the name are doubled so the literal stays closed. For example,
                        ' a slot with J304101 = 3 and J304501 = 1 ends its insert with '',3,1);.
                        strIns &= strsql & "'" & dr("J300201").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304101") & "," & dr("J304501") & ");"
                    End If

                    ''項目2
                    If dr("J304102") <> 0 Then
                        strIns &= strsql & "'" & dr("J300202").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304102") & "," & dr("J304502") & ");"
                    End If

                    ''項目3
                    If dr("J304103") <> 0 Then
                        strIns &= strsql & "'" & dr("J300203").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304103") & "," & dr("J304503") & ");"
                    End If

                    ''項目4
                    If dr("J304104") <> 0 Then
                        strIns &= strsql & "'" & dr("J300204").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304104") & "," & dr("J304504") & ");"
                    End If

                    ''項目5
                    If dr("J304105") <> 0 Then
                        strIns &= strsql & "'" & dr("J300205").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304105") & "," & dr("J304505") & ");"
                    End If

                    ''項目6
                    If dr("J304106") <> 0 Then
                        strIns &= strsql & "'" & dr("J300206").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304106") & "," & dr("J304506") & ");"
                    End If

                    ''項目7
                    If dr("J304107") <> 0 Then
                        strIns &= strsql & "'" & dr("J300207").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304107") & "," & dr("J304507") & ");"
                    End If

                    ''項目8
                    If dr("J304108") <> 0 Then
                        strIns &= strsql & "'" & dr("J300208").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304108") & "," & dr("J304508") & ");"
                    End If

                    ''項目9
                    If dr("J304109") <> 0 Then
                        strIns &= strsql & "'" & dr("J300209").ToString().Replace("'", "''") & "','',"
                        strIns &= dr("J304109") & "," & dr("J304509") & ");"
                    End If

                    ' A row whose nine J30410n values are all zero adds no statement, so nothing
                    ' is executed for it.
                    If strIns <> "" Then
                        db.ExecuteSql(strIns)
                    End If
                Loop
            End If
            ' The Catch always rethrows, so this function either returns True or throws with its
            ' own name prefixed to the message.
            rtn = True
        Catch ex As Exception
            Throw New Exception("JB55集1 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return rtn
    End Function
#End Region
#Region "50	別紙５－１　要員数の状況"
    ''' <summary>
    ''' Writes one JB05051 row for each distinct J0002 in JISY07WK2. The row holds the row count,
    ''' the sums of J0041 and J0045, and their difference.
    ''' </summary>
    Public Function JB55集3() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sqlstr As String

        sqlstr = "Select"
        sqlstr &= " Count(*) As CNT"
        sqlstr &= ",tb1.J0002"
        sqlstr &= ",Sum(tb1.J0041) As J0041"
        sqlstr &= ",Sum(tb1.J0045) As J0045"
        sqlstr &= " From JISY07WK2 As tb1"
        sqlstr &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        sqlstr &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlstr &= " Group By tb1.J0002"
        sqlstr &= " Order By tb1.J0002"
        sqlstr &= ";"

        Dim strsql As String

        Try
            dr = db.ExecuteSql2(sqlstr)

            If dr.HasRows = True Then
                Do While dr.Read = True
                    ' Key layout is the four-digit year, six zeros, TCD padded to two digits, HCD
                    ' padded to three digits, then J0002. For example, TCD 7 and HCD 5 give "07"
                    ' and "005". The shared gchkkey is overwritten on each row.
                    gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + dr("J0002")
                    strsql = "Insert Into JB05051 ("
                    strsql &= " NENDO"
                    strsql &= ",TCD"
                    strsql &= ",HCD"
                    strsql &= ",DIV"
                    strsql &= ",CHKKEY"
                    strsql &= ",JB0002"
                    strsql &= ",JB0010"
                    strsql &= ",JB0011"
                    strsql &= ",JB0012"
                    strsql &= ",JB0013"
                    strsql &= ",JB0014"
                    strsql &= ")"
                    strsql &= " Values("
                    strsql &= " '" & gﾈﾝﾄﾞ & "'"
                    strsql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strsql &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    strsql &= "," & gdiv
                    strsql &= ",'" & gchkkey.Replace("'", "''") & "'"
                    strsql &= ",'" & dr("J0002").ToString().Replace("'", "''") & "'"

                    ' The name for JB0010 comes from 附表大区分 with 区分 = 2 and 大CD equal to J0002.
                    ' When no row matches, the default "" is stored.
                    strsql &= ",'" & Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & dr("J0002").ToString().Replace("'", "''") & "'", "").ToString().Replace("'", "''") & "'"
                    strsql &= "," & dr("CNT")
                    strsql &= "," & dr("J0041")
                    strsql &= "," & dr("J0045")
                    ' In VB, & binds looser than -, so the difference is computed before
                    ' concatenation. Sums of 10 and 4 write ,6 into JB0014.
                    strsql &= "," & dr("J0041") - dr("J0045")
                    strsql &= ");"
                    db.ExecuteSql(strsql)
                Loop
            End If
            rtn = True
        Catch ex As Exception
            Throw New Exception("JB55集3 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return rtn
    End Function
#End Region
#Region "52	合計"
    ''' <summary>
    ''' Writes the prefecture-wide count and sums of JISY07WK2 into columns JB0911 to JB0914 of
    ''' JB05052.
    ''' </summary>
    Public Function JB55集7() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sqlstr As String

        sqlstr = "Select"
        sqlstr &= " Count(*) As CNT"
        sqlstr &= ",tb1.TCD"
        sqlstr &= ",Sum(tb1.J0041) As J0041"
        sqlstr &= ",Sum(tb1.J0045) As J0045"
        sqlstr &= " From JISY07WK2 As tb1"
        sqlstr &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        sqlstr &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sqlstr &= " Group By tb1.TCD"
        sqlstr &= ";"

        Dim strsql As String

        Try
            dr = db.ExecuteSql2(sqlstr)

            If dr.HasRows = True Then
                Do While dr.Read = True
                    ' The Where clause already fixes TCD, so grouping by TCD yields at most one
                    ' row. The Update changes only JB05052 rows that already exist for this year
                    ' and TCD.
                    strsql = "Update JB05052 Set"
                    strsql &= " JB0911 =" & dr("CNT")
                    strsql &= ",JB0912 =" & dr("J0041")
                    strsql &= ",JB0913 =" & dr("J0045")
                    strsql &= ",JB0914 =" & dr("J0041") - dr("J0045")
                    strsql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    strsql &= "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strsql &= ";"
                    db.ExecuteSql(strsql)
                Loop
            End If
            rtn = True
        Catch ex As Exception
            Throw New Exception("JB55集7 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return rtn
    End Function

#End Region
#End Region
#Region "JB56集計"
    ''' <summary>
    ''' Resets the JB0506x tables for the current year and prefecture and inserts their key row. The
    ''' function either returns True or throws.
    ''' </summary>
    Public Function JB56集0() As Boolean
        Dim rtn As Boolean = False
        ' Unlike the per-category key in JB55集3, this key ends in gdiv padded to two digits. For
        ' example, gdiv 1 gives "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Try
            ''初期化
            Dim strIns As String = "Delete From JB05061 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            strIns &= "Delete From JB05062 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            ' This delete has no year or prefecture filter, so it empties all of JISY07WK.
            strIns &= "Delete From JISY07WK;"
            db.ExecuteSql(strIns)

            ''集計表に基本情報を登録する
            strIns = "Insert Into JB05062 ("
            strIns &= " NENDO"
            strIns &= ",TCD"
            strIns &= ",HCD"
            strIns &= ",DIV"
            strIns &= ",CHKKEY"
            strIns &= ")"
            strIns &= " Values("
            strIns &= " '" & gﾈﾝﾄﾞ & "'"
            strIns &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            strIns &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strIns &= "," & gdiv.ToString
            strIns &= ",'" & gchkkey & "'"
            strIns &= ");"
            db.ExecuteSql(strIns)

            rtn = True
        Catch ex As Exception
            Throw New Exception("JB56集0 " & ex.Message, ex)
        End Try
        Return rtn
    End Function

#End Region

End Class
