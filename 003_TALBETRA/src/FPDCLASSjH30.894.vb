' Seven nearly identical loaders each read one group of columns from JBNC11A for a single NENDO
' and TCD. Each appends every matching row to the shared two-dimensional JBNWK array and advances
' the shared counter OUTCNT. Every row has the same layout: slot 0 holds the raw NENDO, slots 1
' and 2 hold zero-padded TCD and HCD, slot 3 holds a composite key, and slots 4 onward hold the
' selected values. The key ends in a fixed two-digit number, 38 through 44, one per method, so
' rows appended by different methods into the same array stay distinguishable. None of the methods
' resets OUTCNT or JBNWK, so calling several in turn accumulates their rows.
Option Strict Off
Imports System.Data.OleDb
Imports TALBETRA.CmDb
Imports TALBETRA.CmCm
Imports TALBETRA.CmCast
Imports TALBETRA.ClassReport
Imports System.Web.UI.WebControls
Imports System.Drawing.Printing
Imports System.Web.UI
Imports System.Web.ApplicationServices

Partial Public Class FPDCLASSjH30

        ''' <summary>
        ''' Loads JB6021, JB6022, JB6023 and JB6026 into slots 4 to 7, using key suffix 38. It
        ''' returns True once the reader is exhausted, including when no row matches. Any failure is
        ''' rethrown with the method name prefixed, so a caller never receives False.
        ''' </summary>
        Public Function JBC11FD38(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB6021 As tb1_JB6021"
            _SSQL += ", tb1.JB6022 As tb1_JB6022"
            _SSQL += ", tb1.JB6023 As tb1_JB6023"
            _SSQL += ", tb1.JB6026 As tb1_JB6026"
            _SSQL += " from JBNC11A As tb1 "
            ' pﾈﾝﾄﾞ is embedded as a quoted literal with its single quotes doubled, so a value
            ' such as O'X becomes 'O''X' and cannot close the literal early.
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            ' TCD is compared unquoted through Val, which reads only the leading number. "13" and
            ' "13abc" both yield 13, and a blank or non-numeric value yields 0, which then matches
            ' TCD=0.
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD38 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                ' With no matching rows nothing is appended, OUTCNT stays unchanged and the method
                ' still returns True.
                If _Rs.HasRows Then
                    While _Rs.Read
                        ' NENDO is converted to Date only to take its four-digit year for the key
                        ' in slot 3; slot 0 keeps the column value as read.
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        ' HCD collapses to one character: 999 gives "9", 888 gives "8", and 0 or
                        ' any other code gives "0". HCD 0 and HCD 5 therefore share a key
                        ' character, while slot 2 still keeps them apart.
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        ' Fixed suffix marking this method's rows; 38 formatted with "00" stays
                        ' "38".
                        Dim _WKEY As String = Integer.Parse(38).ToString("00")

                        ' OUTCNT is advanced before writing, so each row lands at the new count.
                        ' The slot at the counter's starting value is never filled by these
                        ' methods.
                        OUTCNT += 1
                        ' ReDim Preserve may only change the last bound, so the first bound must
                        ' stay 200 wherever JBNWK is resized. Each call copies the existing rows
                        ' into a larger array.
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        ' TCD is padded to two digits: 5 becomes "05", while 123 stays "123".
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        ' HCD is padded to three digits, so 1 becomes "001" and 999 stays "999".
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        ' Worked key: for TCD 5, HCD 999 and suffix 38, the key is the four-digit
                        ' year followed by "05", "9" and "38", giving nine characters whenever TCD
                        ' is below 100.
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB6021")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB6022")
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB6023")
                        JBNWK(7, OUTCNT) = _Rs("tb1_JB6026")
                    End While
                End If
            Catch ex As Exception
                ' The original exception is kept as the inner exception, and the method name is
                ' prefixed to the message so the caller can tell which loader failed.
                Throw New Exception("JBC11FD38 " & ex.Message, ex)
            Finally
                ' This runs on success and failure alike, so the reader is released even when a
                ' conversion throws partway through. Rows appended before the failure remain in
                ' JBNWK with OUTCNT already advanced.
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            JBC11FD38 = True
        End Function
        ''' <summary>
        ''' Same flow as JBC11FD38, but it loads only three values, JB6032, JB6033 and JB6036, into
        ''' slots 4 to 6, using key suffix 39.
        ''' </summary>
        Public Function JBC11FD39(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB6032 As tb1_JB6032"
            _SSQL += ", tb1.JB6033 As tb1_JB6033"
            _SSQL += ", tb1.JB6036 As tb1_JB6036"
            _SSQL += " from JBNC11A As tb1 "
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD39 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                If _Rs.HasRows Then
                    While _Rs.Read
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        ' Suffix 39 keeps these rows separate from the other loaders' rows that
                        ' share the same year, TCD and HCD.
                        Dim _WKEY As String = Integer.Parse(39).ToString("00")

                        OUTCNT += 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB6032")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB6033")
                        ' No fourth value is selected here, so slot 7 of these rows keeps whatever
                        ' ReDim Preserve initialised it to.
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB6036")
                    End While
                End If
            Catch ex As Exception
                Throw New Exception("JBC11FD39 " & ex.Message, ex)
            Finally
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            JBC11FD39 = True
        End Function
        ''' <summary>
        ''' Loads JB6061, JB6062, JB6063 and JB6066 into slots 4 to 7, using key suffix 40. Query,
        ''' key building and error handling match JBC11FD38.
        ''' </summary>
        Public Function JBC11FD40(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB6061 As tb1_JB6061"
            _SSQL += ", tb1.JB6062 As tb1_JB6062"
            _SSQL += ", tb1.JB6063 As tb1_JB6063"
            _SSQL += ", tb1.JB6066 As tb1_JB6066"
            _SSQL += " from JBNC11A As tb1 "
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD40 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                If _Rs.HasRows Then
                    While _Rs.Read
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        Dim _WKEY As String = Integer.Parse(40).ToString("00")

                        OUTCNT += 1
                        ' Shares OUTCNT and JBNWK with the other loaders, so its rows follow any
                        ' appended earlier in the same run rather than replacing them.
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB6061")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB6062")
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB6063")
                        JBNWK(7, OUTCNT) = _Rs("tb1_JB6066")
                    End While
                End If
            Catch ex As Exception
                Throw New Exception("JBC11FD40 " & ex.Message, ex)
            Finally
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            ' True is reached only when no exception escaped, whether or not any row was read.
            JBC11FD40 = True
        End Function
        ''' <summary>
        ''' Loads JB6081, JB6082, JB6083 and JB6086 into slots 4 to 7, using key suffix 41.
        ''' </summary>
        Public Function JBC11FD41(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB6081 As tb1_JB6081"
            _SSQL += ", tb1.JB6082 As tb1_JB6082"
            _SSQL += ", tb1.JB6083 As tb1_JB6083"
            _SSQL += ", tb1.JB6086 As tb1_JB6086"
            _SSQL += " from JBNC11A As tb1 "
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD41 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                If _Rs.HasRows Then
                    While _Rs.Read
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        Dim _WKEY As String = Integer.Parse(41).ToString("00")

                        OUTCNT += 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        ' With TCD 12, HCD 888 and suffix 41, the key is the year followed by
                        ' "12", "8" and "41".
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB6081")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB6082")
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB6083")
                        JBNWK(7, OUTCNT) = _Rs("tb1_JB6086")
                    End While
                End If
            Catch ex As Exception
                Throw New Exception("JBC11FD41 " & ex.Message, ex)
            Finally
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            JBC11FD41 = True
        End Function
        ''' <summary>
        ''' Loads JB6091, JB6092, JB6093 and JB6096 into slots 4 to 7, using key suffix 42.
        ''' </summary>
        Public Function JBC11FD42(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB6091 As tb1_JB6091"
            _SSQL += ", tb1.JB6092 As tb1_JB6092"
            _SSQL += ", tb1.JB6093 As tb1_JB6093"
            _SSQL += ", tb1.JB6096 As tb1_JB6096"
            _SSQL += " from JBNC11A As tb1 "
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD42 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                If _Rs.HasRows Then
                    While _Rs.Read
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        ' Unlike the padded slot 2 value, this single character loses every HCD
                        ' code except 999 and 888.
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        Dim _WKEY As String = Integer.Parse(42).ToString("00")

                        OUTCNT += 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB6091")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB6092")
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB6093")
                        JBNWK(7, OUTCNT) = _Rs("tb1_JB6096")
                    End While
                End If
            Catch ex As Exception
                Throw New Exception("JBC11FD42 " & ex.Message, ex)
            Finally
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            JBC11FD42 = True
        End Function
        ''' <summary>
        ''' Loads JB7011, JB7012, JB7013 and JB7016 into slots 4 to 7, using key suffix 43.
        ''' </summary>
        Public Function JBC11FD43(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB7011 As tb1_JB7011"
            _SSQL += ", tb1.JB7012 As tb1_JB7012"
            _SSQL += ", tb1.JB7013 As tb1_JB7013"
            _SSQL += ", tb1.JB7016 As tb1_JB7016"
            _SSQL += " from JBNC11A As tb1 "
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD43 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                If _Rs.HasRows Then
                    While _Rs.Read
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        Dim _WKEY As String = Integer.Parse(43).ToString("00")

                        OUTCNT += 1
                        ' The first bound 200 must match every other resize of JBNWK, or Preserve
                        ' raises an error and the row is not stored.
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB7011")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB7012")
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB7013")
                        JBNWK(7, OUTCNT) = _Rs("tb1_JB7016")
                    End While
                End If
            Catch ex As Exception
                Throw New Exception("JBC11FD43 " & ex.Message, ex)
            Finally
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            JBC11FD43 = True
        End Function
        ''' <summary>
        ''' Loads JB7021, JB7022, JB7023 and JB7026 into slots 4 to 7, using key suffix 44, the last
        ''' suffix in the 38 to 44 range used here.
        ''' </summary>
        Public Function JBC11FD44(pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim _Rs As System.Data.Odbc.OdbcDataReader = Nothing
            Dim _SSQL As String = ""
            _SSQL = "Select "
            _SSQL += " tb1.NENDO As tb1_NENDO"
            _SSQL += ", tb1.TCD As tb1_TCD"
            _SSQL += ", tb1.HCD As tb1_HCD"
            _SSQL += ", tb1.JB7021 As tb1_JB7021"
            _SSQL += ", tb1.JB7022 As tb1_JB7022"
            _SSQL += ", tb1.JB7023 As tb1_JB7023"
            _SSQL += ", tb1.JB7026 As tb1_JB7026"
            _SSQL += " from JBNC11A As tb1 "
            _SSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            _SSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            JBC11FD44 = False
            Try
                _Rs = dbj.ExecuteSql2(_SSQL)
                If _Rs.HasRows Then
                    While _Rs.Read
                        Dim _WNENDO As Date = _Rs("tb1_NENDO")
                        Dim _WHCD As String = If(_Rs("tb1_HCD") = 0, "0", If(_Rs("tb1_HCD") = 999, "9", If(_Rs("tb1_HCD") = 888, "8", "0")))
                        Dim _WKEY As String = Integer.Parse(44).ToString("00")

                        OUTCNT += 1
                        ReDim Preserve JBNWK(200, OUTCNT)
                        JBNWK(0, OUTCNT) = _Rs("tb1_NENDO")
                        JBNWK(1, OUTCNT) = Integer.Parse(_Rs("tb1_TCD")).ToString("00")
                        JBNWK(2, OUTCNT) = Integer.Parse(_Rs("tb1_HCD")).ToString("000")
                        ' For HCD 0 and TCD 7 the key ends in "07", "0" and "44".
                        JBNWK(3, OUTCNT) = _WNENDO.ToString("yyyy") & Val(_Rs("tb1_TCD")).ToString("00") & _WHCD & _WKEY
                        JBNWK(4, OUTCNT) = _Rs("tb1_JB7021")
                        JBNWK(5, OUTCNT) = _Rs("tb1_JB7022")
                        JBNWK(6, OUTCNT) = _Rs("tb1_JB7023")
                        JBNWK(7, OUTCNT) = _Rs("tb1_JB7026")
                    End While
                End If
            Catch ex As Exception
                Throw New Exception("JBC11FD44 " & ex.Message, ex)
            Finally
                If _Rs IsNot Nothing Then
                    _Rs.Dispose()
                End If
            End Try
            ' As in the other loaders, False set before the query is only ever replaced by True,
            ' because failures leave through the rethrow.
            JBC11FD44 = True
        End Function
    End Class
