' Connects to a database and recalculates one month of GETUA0 rows for one prefecture. A caller
' either hands an existing OdbcDbIf to the constructor or calls Open, which creates OdbcDbIf2 when
' gBack is True and OdbcDbIf otherwise, and Close disconnects it again. GA0更6 reads the matching
' rows with ExecuteSql2. For each row it sends an UPDATE through ExecuteSql that zeroes a fixed
' set of columns, writes sums and differences taken from that same row, and rewrites the text
' columns. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gBack must be set before the call that reads
' them.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsKousing
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer               '取得元の都道府県コード
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                '取得元の保険者コード
    ''' <summary>
    ''' Target month: GA0更6 uses it as both ends of its TUKI range, so only rows whose TUKI equals
    ''' this value are picked.
    ''' </summary>
    Public gﾈﾝｹﾞﾂ As Date
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    Public gikbn1 As Integer
    Private gchkkey As String
    Private cm As New ClsCommon
    ''' <summary>
    ''' Declared as Object, so with Option Strict Off every call on it (Connect, ExecuteSql2,
    ''' Dispose and the rest) is resolved at run time against whichever of OdbcDbIf or OdbcDbIf2 it
    ''' holds.
    ''' </summary>
    Private db As Object
    ''' <summary>
    ''' Must be set before Open or Close is called, because both branch on it when they run.
    ''' </summary>
    Public gBack As Boolean = False     'バックアップデータの場合、True

    ''' <summary>
    ''' Set True once a connection is taken over or opened, and back to False by Close.
    ''' </summary>
    Private ConFlg As Boolean = False       'True:connect
    'Connectionを持つobjectを引き継ぐ()
    Public Sub New()
    End Sub
    ''' <summary>
    ''' A non-Nothing connection is reused as it is. A Nothing argument opens a new one right away.
    ''' </summary>
    Public Sub New(ByVal _db As OdbcDbIf)
        If _db IsNot Nothing Then
            db = _db
            ConFlg = True
        Else
            ' gBack is still False while the constructor runs, so this path always creates an
            ' OdbcDbIf.
            Call Open()
        End If
    End Sub

    ''' <summary>
    ''' Returns True or throws. The False assignment is never what a caller sees, because a failed
    ''' Connect ends in the rethrow below.
    ''' </summary>
    Public Function Open() As Boolean
        If gBack = True Then
            db = New OdbcDbIf2
        Else
            db = New OdbcDbIf
        End If

        Open = False

        Try
            db.Connect()
            ConFlg = True
            Open = True
        Catch ex As Exception
            ' Wraps the driver error with the method name in front and keeps the original as
            ' InnerException.
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same as the parameterless Open, but passes pDsn to Connect instead of using the default
    ''' connection.
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean
        If gBack = True Then
            db = New OdbcDbIf2
        Else
            db = New OdbcDbIf
        End If
        Open = False


        Try
            db.Connect(pDsn)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Called on an instance built with New() and never opened, db is Nothing, so the late-bound
    ''' Disconnect throws and that error is rethrown as a "Close" exception.
    ''' </summary>
    Public Function Close() As Boolean

        Close = False

        'CONNECT済みでない限りどうしようもない
        Try
            db.Disconnect()
            ' Dispose runs only for OdbcDbIf. An OdbcDbIf2 object used for backup data is
            ' disconnected but not disposed.
            If gBack = False Then
                db.Dispose()
            End If
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' [GETUA0]
    ''' </summary>
    Public Function GA0更6(ByVal gikbn1 As Integer) As Boolean
        ' The reader stays open while the UPDATEs for its rows run, and the Finally block disposes
        ' it on success or failure.
        Dim dw As OdbcDataReader = Nothing
        Dim strSQL As String
        ' Returns True once every fetched row has been updated. Returns True with no change when
        ' nothing matches, and throws on any error.
        GA0更6 = False

        ' Fetches more columns than the loop reads. Only the ones read into locals below feed the
        ' UPDATE.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.G0A102 as tb1_G0A102"
        strSQL += ",tb1.G0A069 as tb1_G0A069"
        strSQL += ",tb1.G0A061 as tb1_G0A061"
        strSQL += ",tb1.G0A062 as tb1_G0A062"
        strSQL += ",tb1.G0A063 as tb1_G0A063"
        strSQL += ",tb1.G0A064 as tb1_G0A064"

        strSQL += ",tb1.G0A147 as tb1_G0A147"
        strSQL += ",tb1.G0A148 as tb1_G0A148"
        strSQL += ",tb1.G0A149 as tb1_G0A149"
        strSQL += ",tb1.G0A150 as tb1_G0A150"

        strSQL += ",tb1.G0A005 as tb1_G0A005"
        strSQL += ",tb1.G0A006 as tb1_G0A006"
        strSQL += ",tb1.G0A007 as tb1_G0A007"
        strSQL += ",tb1.G0A008 as tb1_G0A008"
        strSQL += ",tb1.G0A013 as tb1_G0A013"
        strSQL += ",tb1.G0A014 as tb1_G0A014"
        strSQL += ",tb1.G0A015 as tb1_G0A015"
        strSQL += ",tb1.G0A016 as tb1_G0A016"
        strSQL += ",tb1.G0A017 as tb1_G0A017"
        strSQL += ",tb1.G0A018 as tb1_G0A018"
        strSQL += ",tb1.G0A019 as tb1_G0A019"
        strSQL += ",tb1.G0A020 as tb1_G0A020"
        strSQL += ",tb1.G0A025 as tb1_G0A025"
        strSQL += ",tb1.G0A026 as tb1_G0A026"
        strSQL += ",tb1.G0A027 as tb1_G0A027"
        strSQL += ",tb1.G0A028 as tb1_G0A028"
        strSQL += ",tb1.G0A033 as tb1_G0A033"
        strSQL += ",tb1.G0A034 as tb1_G0A034"
        strSQL += ",tb1.G0A035 as tb1_G0A035"
        strSQL += ",tb1.G0A036 as tb1_G0A036"
        strSQL += ",tb1.G0A110 as tb1_G0A110"
        strSQL += ",tb1.G0A111 as tb1_G0A111"
        strSQL += ",tb1.G0A112 as tb1_G0A112"
        strSQL += ",tb1.G0A113 as tb1_G0A113"
        strSQL += ",tb1.G0A170 as tb1_G0A170"
        strSQL += ",tb1.G0A085 as tb1_G0A085"
        strSQL += ",tb1.G0A086 as tb1_G0A086"
        strSQL += ",tb1.G0A087 as tb1_G0A087"
        strSQL += ",tb1.G0A088 as tb1_G0A088"
        strSQL += ",tb1.G0A089 as tb1_G0A089"
        strSQL += ",tb1.G0A090 as tb1_G0A090"
        strSQL += ",tb1.G0A091 as tb1_G0A091"
        strSQL += ",tb1.G0A092 as tb1_G0A092"
        strSQL += ",tb1.G0A093 as tb1_G0A093"
        strSQL += ",tb1.G0A094 as tb1_G0A094"
        strSQL += ",tb1.G0A095 as tb1_G0A095"
        strSQL += ",tb1.G0A096 as tb1_G0A096"
        strSQL += ",tb1.G0A097 as tb1_G0A097"
        strSQL += ",tb1.G0A098 as tb1_G0A098"
        strSQL += ",tb1.G0A099 as tb1_G0A099"
        strSQL += ",tb1.G0A100 as tb1_G0A100"
        strSQL += ",tb1.G0A101 as tb1_G0A101"
        strSQL += ",tb1.G0A037 as tb1_G0A037"
        strSQL += ",tb1.G0A038 as tb1_G0A038"
        strSQL += ",tb1.G0A039 as tb1_G0A039"
        strSQL += ",tb1.G0A040 as tb1_G0A040"
        strSQL += ",tb1.G0A171 as tb1_G0A171"
        strSQL += ",tb1.G0A041 as tb1_G0A041"
        strSQL += ",tb1.G0A042 as tb1_G0A042"
        strSQL += ",tb1.G0A043 as tb1_G0A043"
        strSQL += ",tb1.G0A044 as tb1_G0A044"
        strSQL += ",tb1.G0A045 as tb1_G0A045"
        strSQL += ",tb1.G0A046 as tb1_G0A046"
        strSQL += ",tb1.G0A153 as tb1_G0A153"
        strSQL += ",tb1.G0A047 as tb1_G0A047"
        strSQL += ",tb1.G0A048 as tb1_G0A048"
        strSQL += ",tb1.G0A049 as tb1_G0A049"
        strSQL += ",tb1.G0A050 as tb1_G0A050"
        strSQL += ",tb1.G0A051 as tb1_G0A051"
        strSQL += ",tb1.G0A052 as tb1_G0A052"
        strSQL += ",tb1.G0A053 as tb1_G0A053"
        strSQL += ",tb1.G0A054 as tb1_G0A054"
        strSQL += ",tb1.G0A055 as tb1_G0A055"
        strSQL += ",tb1.G0A056 as tb1_G0A056"
        strSQL += ",tb1.G0A057 as tb1_G0A057"
        strSQL += ",tb1.G0A058 as tb1_G0A058"
        strSQL += ",tb1.G0A120 as tb1_G0A120"
        strSQL += ",tb1.G0A151 as tb1_G0A151"
        strSQL += ",tb1.G0A121 as tb1_G0A121"
        strSQL += ",tb1.G0A122 as tb1_G0A122"
        strSQL += ",tb1.G0A123 as tb1_G0A123"
        strSQL += ",tb1.G0A124 as tb1_G0A124"
        strSQL += ",tb1.G0A125 as tb1_G0A125"
        strSQL += ",tb1.G0A126 as tb1_G0A126"
        strSQL += ",tb1.G0A152 as tb1_G0A152"
        strSQL += ",tb1.G0A127 as tb1_G0A127"
        strSQL += ",tb1.G0A128 as tb1_G0A128"
        strSQL += ",tb1.G0A129 as tb1_G0A129"
        strSQL += ",tb1.G0A130 as tb1_G0A130"
        strSQL += ",tb1.G0A131 as tb1_G0A131"
        strSQL += ",tb1.G0A132 as tb1_G0A132"
        strSQL += ",tb1.G0A172 as tb1_G0A172"
        strSQL += ",tb1.G0A174 as tb1_G0A174"
        strSQL += ",tb1.G0A176 as tb1_G0A176"
        strSQL += ",tb1.G0A178 as tb1_G0A178"
        strSQL += ",tb1.G0A179 as tb1_G0A179"
        strSQL += ",tb1.G0A180 as tb1_G0A180"
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"
        strSQL += ",tb1.MSG201 as tb1_MSG201"
        strSQL += ",tb1.MSG202 as tb1_MSG202"
        strSQL += ",tb1.MSG203 as tb1_MSG203"
        strSQL += ",tb1.MOJI01 as tb1_MOJI01"
        strSQL += ",tb1.MOJI02 as tb1_MOJI02"
        strSQL += ",tb1.MOJI03 as tb1_MOJI03"



        strSQL += " from GETUA0 as tb1"
        ' Besides the fixed lower date limit, the BETWEEN with the same bound twice keeps only
        ' rows whose TUKI is exactly gﾈﾝｹﾞﾂ. The Date is turned into text by VB string conversion.
        strSQL += "  where tb1.TUKI >= '2018/04/01' and tb1.TUKI " & "between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' "
        strSQL += "and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " '都道府県コード
        ' gikbn1 selects the insurer filter. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' match. With 1, every HCD in the prefecture whose 保険者マスタ row has SEL = 1 matches. Any
        ' other value matches nothing.
        strSQL += "and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0" _
                            & ") or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) " '保険者コード
        ' Limits HCD to 1 through 887 in both branches. The leading zeros of 001 have no effect on
        ' a numeric comparison.
        strSQL += "and tb1.HCD between 001 and 887;"

        Try
            dw = db.ExecuteSql2(strSQL)
            If dw.HasRows Then
                While dw.Read
                    ' A NULL in any of these numeric columns cannot be converted to Decimal, so
                    ' the method throws. The text columns below instead turn NULL into an empty
                    ' string.
                    Dim G0A016 As Decimal = dw("tb1_G0A016")
                    Dim G0A020 As Decimal = dw("tb1_G0A020")
                    Dim G0A037 As Decimal = dw("tb1_G0A037")
                    Dim G0A038 As Decimal = dw("tb1_G0A038")
                    Dim G0A039 As Decimal = dw("tb1_G0A039")
                    Dim G0A040 As Decimal = dw("tb1_G0A040")
                    Dim G0A171 As Decimal = dw("tb1_G0A171")
                    Dim G0A041 As Decimal = dw("tb1_G0A041")
                    Dim G0A043 As Decimal = dw("tb1_G0A043")
                    Dim G0A044 As Decimal = dw("tb1_G0A044")
                    Dim G0A045 As Decimal = dw("tb1_G0A045")
                    Dim G0A046 As Decimal = dw("tb1_G0A046")
                    Dim G0A153 As Decimal = dw("tb1_G0A153")
                    Dim G0A047 As Decimal = dw("tb1_G0A047")
                    Dim G0A056 As Decimal = dw("tb1_G0A056")
                    Dim G0A057 As Decimal = dw("tb1_G0A057")
                    Dim G0A120 As Decimal = dw("tb1_G0A120")
                    Dim G0A151 As Decimal = dw("tb1_G0A151")
                    Dim G0A121 As Decimal = dw("tb1_G0A121")
                    Dim G0A122 As Decimal = dw("tb1_G0A122")
                    Dim G0A123 As Decimal = dw("tb1_G0A123")


                    ' The text columns are written back with their own values. The only changes
                    ' are NULL becoming an empty string and the quote doubling applied in the
                    ' UPDATE.
                    Dim MSG101 As String = If(IsDBNull(dw("tb1_MSG101")), "", dw("tb1_MSG101"))
                    Dim MSG102 As String = If(IsDBNull(dw("tb1_MSG102")), "", dw("tb1_MSG102"))
                    Dim MSG103 As String = If(IsDBNull(dw("tb1_MSG103")), "", dw("tb1_MSG103"))
                    Dim MSG201 As String = If(IsDBNull(dw("tb1_MSG201")), "", dw("tb1_MSG201"))
                    Dim MSG202 As String = If(IsDBNull(dw("tb1_MSG202")), "", dw("tb1_MSG202"))
                    Dim MSG203 As String = If(IsDBNull(dw("tb1_MSG203")), "", dw("tb1_MSG203"))
                    Dim MOJI01 As String = If(IsDBNull(dw("tb1_MOJI01")), "", dw("tb1_MOJI01"))
                    Dim MOJI02 As String = If(IsDBNull(dw("tb1_MOJI02")), "", dw("tb1_MOJI02"))
                    Dim MOJI03 As String = If(IsDBNull(dw("tb1_MOJI03")), "", dw("tb1_MOJI03"))

                    ' Columns missing from this SET list keep their stored values. That includes
                    ' the source columns the sums below are read from, so running the method again
                    ' gives the same result.
                    strSQL = "UPDATE GETUA0 SET "
                    strSQL += " G0A102 =  " & 0
                    strSQL += ",G0A069 =  " & 0
                    strSQL += ",G0A061 =  " & 0
                    strSQL += ",G0A062 =  " & 0
                    strSQL += ",G0A063 =  " & 0
                    strSQL += ",G0A064 =  " & 0
                    strSQL += ",G0A147 =  " & 0
                    strSQL += ",G0A148 =  " & 0
                    strSQL += ",G0A149 =  " & 0
                    strSQL += ",G0A150 =  " & 0
                    strSQL += ",G0A005 =  " & 0
                    strSQL += ",G0A006 =  " & 0
                    strSQL += ",G0A007 =  " & 0
                    strSQL += ",G0A013 =  " & 0
                    strSQL += ",G0A014 =  " & 0
                    strSQL += ",G0A015 =  " & 0
                    strSQL += ",G0A017 =  " & 0
                    strSQL += ",G0A018 =  " & 0
                    strSQL += ",G0A019 =  " & 0
                    strSQL += ",G0A025 =  " & 0
                    strSQL += ",G0A026 =  " & 0
                    strSQL += ",G0A027 =  " & 0
                    strSQL += ",G0A028 =  " & 0
                    strSQL += ",G0A033 =  " & 0
                    strSQL += ",G0A034 =  " & 0
                    strSQL += ",G0A035 =  " & 0
                    ' Difference of two columns of the same row. For example, G0A016 = 500 and
                    ' G0A020 = 120 store 380.
                    strSQL += ",G0A036 =  " & G0A016 - G0A020
                    strSQL += ",G0A110 =  " & 0
                    strSQL += ",G0A111 =  " & 0
                    strSQL += ",G0A112 =  " & 0
                    strSQL += ",G0A085 =  " & 0
                    strSQL += ",G0A086 =  " & 0
                    strSQL += ",G0A087 =  " & 0
                    strSQL += ",G0A088 =  " & 0
                    strSQL += ",G0A089 =  " & 0
                    strSQL += ",G0A090 =  " & 0
                    strSQL += ",G0A091 =  " & 0
                    strSQL += ",G0A092 =  " & 0
                    strSQL += ",G0A093 =  " & 0
                    strSQL += ",G0A094 =  " & 0
                    strSQL += ",G0A095 =  " & 0
                    strSQL += ",G0A096 =  " & 0
                    strSQL += ",G0A097 =  " & 0
                    strSQL += ",G0A098 =  " & 0
                    strSQL += ",G0A099 =  " & 0
                    strSQL += ",G0A100 =  " & 0
                    strSQL += ",G0A101 =  " & 0
                    ' Total of six columns of the row. For example, 10 + 20 + 30 + 40 + 5 + 1
                    ' stores 106 in G0A042.
                    strSQL += ",G0A042 =  " & G0A037 + G0A038 + G0A039 + G0A040 + G0A041 + G0A171
                    ' Same pattern as G0A042, summing G0A043 to G0A047 plus G0A153 into G0A048.
                    strSQL += ",G0A048 =  " & G0A043 + G0A044 + G0A045 + G0A046 + G0A047 + G0A153
                    strSQL += ",G0A049 =  " & 0
                    strSQL += ",G0A050 =  " & 0
                    strSQL += ",G0A051 =  " & 0
                    strSQL += ",G0A052 =  " & 0
                    strSQL += ",G0A053 =  " & 0
                    strSQL += ",G0A054 =  " & 0
                    strSQL += ",G0A055 =  " & 0
                    ' For example, G0A056 = 7 and G0A057 = 3 store 10.
                    strSQL += ",G0A058 =  " & G0A056 + G0A057
                    strSQL += ",G0A124 =  " & 0
                    strSQL += ",G0A125 =  " & 0
                    ' Only G0A123 is subtracted from G0A120. For example, 1000 and 250 store 750,
                    ' while G0A121 and G0A122 are copied unchanged into G0A127 and G0A128.
                    strSQL += ",G0A126 =  " & G0A120 - G0A123
                    strSQL += ",G0A152 =  " & G0A151
                    strSQL += ",G0A127 =  " & G0A121
                    strSQL += ",G0A128 =  " & G0A122
                    strSQL += ",G0A129 =  " & 0
                    strSQL += ",G0A130 =  " & 0
                    strSQL += ",G0A131 =  " & 0
                    strSQL += ",G0A132 =  " & 0
                    ' Doubling single quotes keeps the literal valid. For example, O'Neil is
                    ' written as 'O''Neil'.
                    strSQL += ",MSG101 =  '" & MSG101.Replace("'", "''") & "'"
                    strSQL += ",MSG102 =  '" & MSG102.Replace("'", "''") & "'"
                    strSQL += ",MSG103 =  '" & MSG103.Replace("'", "''") & "'"
                    strSQL += ",MSG201 =  '" & MSG201.Replace("'", "''") & "'"
                    strSQL += ",MSG202 =  '" & MSG202.Replace("'", "''") & "'"
                    strSQL += ",MSG203 =  '" & MSG203.Replace("'", "''") & "'"
                    strSQL += ",MOJI01 =  '" & MOJI01.Replace("'", "''") & "'"
                    strSQL += ",MOJI02 =  '" & MOJI02.Replace("'", "''") & "'"
                    strSQL += ",MOJI03 =  '" & MOJI03.Replace("'", "''") & "'"

                    ' PKSEQ comes from the current reader row, so each UPDATE touches only the row
                    ' just read.
                    strSQL += " where PKSEQ = " & dw("tb1_PKSEQ") & ";"
                    ' Each UPDATE is sent on its own as it is built. An error partway through
                    ' keeps the rows already updated and stops at the failing one.
                    db.ExecuteSql(strSQL)

                End While
            End If
            ' Reached after the loop finishes, or straight away when HasRows is False.
            GA0更6 = True
        Catch ex As Exception
            ' The message starts with the method name. The original error, including a failed
            ' conversion or a failed UPDATE, stays available as InnerException.
            Throw New Exception("GA0更6 " & ex.Message, ex)
        Finally
            If dw IsNot Nothing Then
                dw.Dispose()
            End If
        End Try
    End Function

End Class
