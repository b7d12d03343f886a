' Recomputes derived totals in the JISY01公 and JISY07001C公 tables for the year in gﾈﾝﾄﾞ and the
' code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and writes them back with UPDATE statements. A connection object is
' either passed to the constructor or created by Open, which picks OdbcDbIf2 or OdbcDbIf according
' to gBack; the aggregate methods use it and Close releases it. Each aggregate method lists the
' HCD 999 rows by PKSEQ, rereads each row, computes new values from its columns and from Refer2
' lookups, and updates that same row by PKSEQ. The public g fields are shared inputs, so they must
' be set before an aggregate method is called.
Partial Public Class ClsKousin

    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As DateTime
    Public gﾈﾝﾄﾞ As DateTime

    Public gdiv As Integer
    Public giKbn1 As Integer

    Dim gchkkey As String
    Dim cm As New ClsCommon

    ''' <summary>
    ''' Declared as Object, so Connect, Disconnect, ExecuteSql and ExecuteSql2 are late-bound and
    ''' resolved at run time; OdbcDbIf and OdbcDbIf2 must both expose them with compatible
    ''' signatures.
    ''' </summary>
    Dim db As Object
    ''' <summary>
    ''' Read only inside Open and Close, so it must be set before Open runs. The constructor that
    ''' calls Open itself runs before a caller can change it, so that path always uses OdbcDbIf.
    ''' </summary>
    Public gBack As Boolean = False

    ''' <summary>
    ''' Set True when a connection is assigned or opened, and False after Close.
    ''' </summary>
    Dim ConFlg As Boolean = False
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(_db As OdbcDbIf)
        ' A supplied connection is used as is and is not reconnected. Close on this instance will
        ' still disconnect it and, with gBack False, dispose it.
        If _db IsNot Nothing Then
            db = _db
            ConFlg = True
        Else
            Open()
        End If
    End Sub

    ''' <summary>
    ''' DBに接続する
    ''' </summary>
    Public Function Open() As Boolean

        ' gBack chooses the connection class: True gives OdbcDbIf2, False gives OdbcDbIf.
        If gBack = True Then
            db = New OdbcDbIf2()
        Else
            db = New OdbcDbIf()
        End If
        Open = False

        Try
            db.Connect()
            ConFlg = True
            Open = True

        Catch ex As Exception
            ' Connection failures are rethrown with an "Open " prefix and the original as inner
            ' exception, so the method never actually returns False.
            Throw New Exception("Open " + ex.Message, ex)
        End Try

        Return Open
    End Function
    ''' <summary>
    ''' DBに接続する
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean
        If gBack = True Then
            db = New OdbcDbIf2()
        Else
            db = New OdbcDbIf()
        End If
        Open = False

        Try
            ' Same as the parameterless Open, except that the DSN passed in is given to Connect.
            db.Connect(pDsn)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " + ex.Message, ex)
        End Try

        Return Open
    End Function
    ''' <summary>
    ''' DBとの接続を断ち切る
    ''' </summary>
    Public Function Close() As Boolean

        Close = False

        Try
            db.Disconnect()
            ' Only the OdbcDbIf path is disposed; with gBack True the object is disconnected but
            ' not disposed.
            If gBack = False Then
                db.Dispose()
            End If
            ConFlg = False
            Close = True

        Catch ex As Exception
            Throw New Exception("Close " + ex.Message, ex)
        End Try

        Return Close
    End Function
    ''' <summary>
    ''' J0100集計
    ''' </summary>
    Public Function J01公集2() As Boolean

        J01公集2 = False

        Dim dr1 As Odbc.OdbcDataReader = Nothing
        Dim dr2 As Odbc.OdbcDataReader = Nothing

        Dim J1 As Decimal
        Dim J2 As Decimal
        Dim J3 As Decimal
        Dim J4 As Decimal
        Dim J5 As Decimal
        Dim J6 As Decimal

        Dim sql As String

        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= " from JISY01公 as tb1"
        ' gﾈﾝﾄﾞ is a DateTime, so the quoted NENDO value uses the default DateTime-to-String
        ' conversion. Only rows with HCD 999 are selected for updating.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD = 999 "

        Try
            ' dr1 stays open while each row is reread and updated inside the loop, so the
            ' connection must allow a second reader and a command while the first reader is
            ' active.
            dr1 = db.ExecuteSql2(sql)
            If dr1.HasRows Then
                While dr1.Read
                    sql = "select "
                    sql &= " tb1.NENDO as tb1_NENDO"
                    sql &= ",tb1.TUKI as tb1_TUKI"
                    sql &= ",tb1.TCD as tb1_TCD"
                    sql &= ",tb1.HCD as tb1_HCD"
                    sql &= ",tb1.DIV as tb1_DIV"
                    sql &= ",tb1.CHKKEY as tb1_CHKKEY"
                    sql &= ",tb1.J0061 as tb1_J0061"
                    sql &= ",tb1.J0062 as tb1_J0062"
                    sql &= ",tb1.J0063 as tb1_J0063"
                    sql &= ",tb1.J0064 as tb1_J0064"
                    sql &= ",tb1.J0065 as tb1_J0065"
                    sql &= ",tb1.J0066 as tb1_J0066"
                    sql &= ",tb1.J0071 as tb1_J0071"
                    sql &= ",tb1.J0072 as tb1_J0072"
                    sql &= ",tb1.J0073 as tb1_J0073"
                    sql &= ",tb1.J0074 as tb1_J0074"
                    sql &= ",tb1.J0081 as tb1_J0081"
                    sql &= ",tb1.J0082 as tb1_J0082"
                    sql &= ",tb1.J0083 as tb1_J0083"
                    sql &= ",tb1.J0084 as tb1_J0084"
                    sql &= ",tb1.J0091 as tb1_J0091"
                    sql &= ",tb1.J0092 as tb1_J0092"
                    sql &= ",tb1.J0093 as tb1_J0093"
                    sql &= ",tb1.J0094 as tb1_J0094"
                    sql &= ",tb1.J0121 as tb1_J0121"
                    sql &= ",tb1.J0122 as tb1_J0122"
                    sql &= ",tb1.J0123 as tb1_J0123"
                    sql &= ",tb1.J0124 as tb1_J0124"
                    sql &= ",tb1.J0141 as tb1_J0141"
                    sql &= ",tb1.J0142 as tb1_J0142"
                    sql &= ",tb1.J0143 as tb1_J0143"
                    sql &= ",tb1.J0144 as tb1_J0144"
                    sql &= ",tb1.J0171 as tb1_J0171"
                    sql &= ",tb1.J0172 as tb1_J0172"
                    sql &= ",tb1.J0173 as tb1_J0173"
                    sql &= ",tb1.J0174 as tb1_J0174"
                    sql &= ",tb1.SEL as tb1_SEL"
                    sql &= ",tb1.CDATE as tb1_CDATE"
                    sql &= " from JISY01公 as tb1"
                    sql &= " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    dr2 = db.ExecuteSql2(sql)
                    ' The return value of Read is not checked. If the row is gone, the column
                    ' reads below throw and the exception comes out with the method name prefix.
                    dr2.Read()

                    ' The Refer2 lookups use HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not the 999 of the row being
                    ' updated. The J1, J3, J5 and J7 values come from JISY11公, while J2, J4, J6
                    ' and J8–J10 come from the current row. A DBNull column would fail the
                    ' implicit Decimal conversion.
                    J1 = Refer2("JISY11公", "J0062", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    J2 = dr2("tb1_J0082")
                    J3 = Refer2("JISY11公", "J0112", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    J4 = dr2("tb1_J0092")
                    J5 = Refer2("JISY11公", "J0132", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    J6 = dr2("tb1_J0122")
                    Dim J7 As Decimal = Refer2("JISY11公", "J0172", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    Dim J8 As Decimal = dr2("tb1_J0142")
                    Dim J9 As Decimal = dr2("tb1_J0171")
                    Dim J10 As Decimal = dr2("tb1_J0172")
                    ' J5071 is the sum of the looked-up values and J5072 is the sum of the row's
                    ' own values; the two totals feed J0071–J0074.
                    Dim J5071 As Decimal = J1 + J3 + J7 + J5 + J9
                    Dim J5072 As Decimal = J2 + J4 + J8 + J6 + J10

                    sql = "UPDATE JISY01公 SET "
                    ' J0061 adds the JISY10公 J0533 values for DIV 00 and DIV 01. J0062–J0064 and
                    ' J0066 read JISY07001C公 columns, three of which J0600B公集2 writes. They
                    ' reflect that method's result only if it has already run for the matching
                    ' row.
                    sql &= " J0061 =  " & Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") + Refer2("JISY10公", "J0533", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")
                    sql &= ",J0062 =  " & Refer2("JISY07001C公", "J5225", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    sql &= ",J0063 =  " & Refer2("JISY07001C公", "J5264", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    sql &= ",J0064 =  " & Refer2("JISY07001C公", "J5214", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    sql &= ",J0065 =  " & Refer2("JISY10公", "J0071", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "") + Refer2("JISY10公", "J0071", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")
                    sql &= ",J0066 =  " & Refer2("JISY07001C公", "J5341", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    sql &= ",J0071 =  " & J5071
                    sql &= ",J0072 =  " & J5072
                    ' Each pair of differences keeps only the positive excess on one side. For
                    ' example, J5071 = 120 and J5072 = 100 give J0073 = 20 and J0074 = 0; equal
                    ' totals give 0 for both.
                    sql &= ",J0073 =  " & If(J5071 > J5072, J5071 - J5072, 0)
                    sql &= ",J0074 =  " & If(J5072 > J5071, J5072 - J5071, 0)
                    ' J0082, J0092, J0122, J0142, J0171 and J0172 are inputs only and are not
                    ' rewritten; J0173 and J0174 are derived from J0171 and J0172.
                    sql &= ",J0081 =  " & J1
                    sql &= ",J0083 =  " & If(J1 > J2, J1 - J2, 0)
                    sql &= ",J0084 =  " & If(J2 > J1, J2 - J1, 0)
                    sql &= ",J0091 =  " & J3
                    sql &= ",J0093 =  " & If(J3 > J4, J3 - J4, 0)
                    sql &= ",J0094 =  " & If(J4 > J3, J4 - J3, 0)
                    sql &= ",J0121 =  " & J5
                    sql &= ",J0123 =  " & If(J5 > J6, J5 - J6, 0)
                    sql &= ",J0124 =  " & If(J6 > J5, J6 - J5, 0)
                    sql &= ",J0141 =  " & J7
                    sql &= ",J0143 =  " & If(J7 > J8, J7 - J8, 0)
                    sql &= ",J0144 =  " & If(J8 > J7, J8 - J7, 0)
                    sql &= ",J0173 =  " & If(J9 > J10, J9 - J10, 0)
                    sql &= ",J0174 =  " & If(J10 > J9, J10 - J9, 0)
                    sql &= " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    ' The reread reader is released before the UPDATE runs. The Finally block
                    ' disposes it again only as a guard for the error path.
                    dr2.Dispose()
                    db.ExecuteSql(sql)
                End While
            End If

            ' True is reached only when every row has been updated. An earlier failure throws, so
            ' rows updated before it keep their new values.
            J01公集2 = True

        Catch ex As Exception
            Throw New Exception("J01公集2 " + ex.Message, ex)
        Finally
            If dr2 IsNot Nothing Then
                dr2.Dispose()
            End If
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' J0600B集計
    ''' </summary>
    Public Function J0600B公集2() As Boolean

        J0600B公集2 = False

        Dim dr1 As Odbc.OdbcDataReader = Nothing
        Dim dr2 As Odbc.OdbcDataReader = Nothing

        Dim sql As String

        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= " from JISY07001C公 as tb1"
        ' Selects the same year, TCD and HCD 999 scope as J01公集2, but in JISY07001C公.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD = 999 "

        Try
            dr1 = db.ExecuteSql2(sql)
            If dr1.HasRows Then
                While dr1.Read
                    sql = "select "
                    sql &= " tb1.NENDO as tb1_NENDO"
                    sql &= ",tb1.TUKI as tb1_TUKI"
                    sql &= ",tb1.TCD as tb1_TCD"
                    sql &= ",tb1.HCD as tb1_HCD"
                    sql &= ",tb1.DIV as tb1_DIV"
                    sql &= ",tb1.CHKKEY as tb1_CHKKEY"
                    sql &= ",tb1.J5222 as tb1_J5222"
                    sql &= ",tb1.J5223 as tb1_J5223"
                    sql &= ",tb1.J5225 as tb1_J5225"
                    sql &= ",tb1.J5241 as tb1_J5241"
                    sql &= ",tb1.J5252 as tb1_J5252"
                    sql &= ",tb1.J5264 as tb1_J5264"
                    sql &= ",tb1.J5211 as tb1_J5211"
                    sql &= ",tb1.J5212 as tb1_J5212"
                    sql &= ",tb1.J5214 as tb1_J5214"
                    sql &= ",tb1.J5301 as tb1_J5301"
                    sql &= ",tb1.J5302 as tb1_J5302"
                    sql &= ",tb1.J5303 as tb1_J5303"
                    sql &= ",tb1.J5311 as tb1_J5311"
                    sql &= ",tb1.J5312 as tb1_J5312"
                    sql &= ",tb1.J5313 as tb1_J5313"
                    sql &= ",tb1.J5341 as tb1_J5341"
                    sql &= ",tb1.SEL as tb1_SEL"
                    sql &= ",tb1.CDATE as tb1_CDATE"
                    sql &= " from JISY07001C公 as tb1"
                    sql &= " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    dr2 = db.ExecuteSql2(sql)
                    ' As in J01公集2, Read is not checked; a missing row or a DBNull value makes the
                    ' Decimal assignments below throw.
                    dr2.Read()
                    Dim J5080 As Decimal = dr2("tb1_J5222")
                    Dim J5081 As Decimal = dr2("tb1_J5223")
                    Dim J5082 As Decimal = dr2("tb1_J5241")
                    Dim J5083 As Decimal = dr2("tb1_J5252")
                    Dim J5090 As Decimal = dr2("tb1_J5211")
                    Dim J5091 As Decimal = dr2("tb1_J5212")
                    Dim J5110 As Decimal = dr2("tb1_J5301")
                    Dim J5111 As Decimal = dr2("tb1_J5302")
                    Dim J5120 As Decimal = dr2("tb1_J5311")
                    Dim J5121 As Decimal = dr2("tb1_J5312")


                    sql = "UPDATE JISY07001C公 SET "
                    ' In VB the & operator binds more loosely than + and -, so each expression is
                    ' computed before it is appended. Unlike the clamped differences in J01公集2,
                    ' J5225 can be negative; for example, J5222 = 500 and J5223 = 120 give 380,
                    ' and the reverse gives -380.
                    sql &= " J5225 =  " & J5080 - J5081
                    ' The other four columns are plain pair sums: J5264 = J5241 + J5252, J5214 =
                    ' J5211 + J5212, J5303 = J5301 + J5302 and J5313 = J5311 + J5312. J5341 is
                    ' selected but not changed.
                    sql &= ",J5264 =  " & J5082 + J5083
                    sql &= ",J5214 =  " & J5090 + J5091
                    sql &= ",J5303 =  " & J5110 + J5111
                    sql &= ",J5313 =  " & J5120 + J5121

                    sql &= " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    dr2.Dispose()
                    db.ExecuteSql(sql)
                End While
            End If

            ' As in J01公集2, a False result is never returned; any failure surfaces as an exception
            ' whose message starts with the method name.
            J0600B公集2 = True

        Catch ex As Exception
            Throw New Exception("J0600B公集2 " + ex.Message, ex)
        Finally
            If dr2 IsNot Nothing Then
                dr2.Dispose()
            End If
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

    End Function


End Class
