' Builds SQL text from the year, TCD, HCD and DIV values held in the fields, and runs it on table
' JISY01公 (and JISY06公) through the shared db connection object. Open, or the constructor given an
' existing db, must run before any query method, and the caller must set the fields first. J01公集0
' removes JISY01公 rows for the year except those whose TCD matches or whose HCD is 999. J01公集1
' inserts a zeroed row. J01公集2 then revisits the year's HCD-999 rows for the TCD and rewrites
' their computed columns. Every failure is rethrown with the method name prepended and the
' original exception kept as InnerException.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' These inputs are set by the caller before the query methods run. They are pasted straight
    ''' into the WHERE and VALUES text and into the chkkey string.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer

    ''' <summary>
    ''' When True, Open creates OdbcDbIf2 instead of OdbcDbIf, and Close disconnects without
    ''' disposing db.
    ''' </summary>
    Public gBack As Boolean = False     '共有用

    ''' <summary>
    ''' Rebuilt on every J01公集1 call; it holds the last key inserted.
    ''' </summary>
    Private gchkkey As String

    Dim cm As New ClsCommon

    ''' <summary>
    ''' Set True after a successful connect or when a non-Nothing db is handed to the constructor,
    ''' and set False by Close.
    ''' </summary>
    Private ConFlg As Boolean = False

    ''' <summary>
    ''' Lets a caller share or replace the connection object; assigning it does not touch ConFlg.
    ''' </summary>
    Public Property DbIf() As OdbcDbIf
        Set(ByVal value As OdbcDbIf)
            db = value
        End Set
        Get
            Return db
        End Get
    End Property


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reuses a caller's connection when one is given; otherwise opens a new one, so this
    ''' constructor can throw whatever Open throws.
    ''' </summary>
    Public Sub New(ByVal _db As OdbcDbIf)
        If (_db IsNot Nothing) Then
            db = _db
            ConFlg = True
        Else
            Open()
        End If
    End Sub

    ''' <summary>
    ''' Picks the connection class from gBack and then connects with Connect's default settings; the
    ''' result is True or an exception, never False.
    ''' </summary>
    Public Function Open() As Boolean
        Dim blnRet As Boolean = False

        If gBack Then
            db = New OdbcDbIf2()
        Else
            db = New OdbcDbIf()
        End If
        Try
            db.Connect()
            ConFlg = True
            blnRet = True

        Catch ex As Exception
            Throw New Exception("Open " + ex.Message, ex)
        End Try

        Return blnRet

    End Function

    ''' <summary>
    ''' Same as Open but passes pDsn to Connect. A fresh db object replaces any earlier one without
    ''' closing it first.
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean
        Dim blnRet As Boolean = False

        If gBack Then
            db = New OdbcDbIf2()
        Else
            db = New OdbcDbIf()
        End If
        Try
            db.Connect(pDsn)
            ConFlg = True
            blnRet = True

        Catch ex As Exception
            Throw New Exception("Open " + ex.Message, ex)
        End Try

        Return blnRet

    End Function


    ''' <summary>
    ''' Disconnects first, then disposes only in the non-shared case, so a shared OdbcDbIf2 object
    ''' stays usable by its other holders.
    ''' </summary>
    Function Close() As Boolean
        Dim blnRet As Boolean = False

        Try

            db.Disconnect()
            If gBack = False Then
                db.Dispose()
            End If

            ConFlg = False
            blnRet = True

        Catch ex As Exception
            Throw New Exception("Close " + ex.Message, ex)
        End Try

        Return blnRet
    End Function

#Region "入力用"


#Region "Delete処理"


    ''' <summary>
    ''' Clears JISY01公 for the year before J01公集1 and J01公集2 rebuild it.
    ''' </summary>
    Public Function J01公集0() As Boolean

        Dim blnRet As Boolean = False

        Dim strSQL As String = ""

        '事前のデータ削除
        strSQL = "  Delete From JISY01公 as tb1 "
        ' A row is deleted only when both tests hold, so rows with the current TCD and any row
        ' with HCD 999 survive. For example, TCD 5 with HCD 999 is kept, and TCD 7 with HCD 12 is
        ' deleted when gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is 5. The Date is turned into text by concatenation, so the
        ' NENDO literal follows the current culture's date format.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
         & "  and  tb1.TCD<> " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
         & "  and  tb1.HCD<>999 "

        Try

            db.ExecuteSql(strSQL)

            blnRet = True

        Catch ex As Exception
            Throw New Exception("J01公集0 " + ex.Message, ex)
        End Try

        Return blnRet

    End Function

#End Region

#Region "Insert/Update 処理"

    ''' <summary>
    ''' Inserts one row with every J counter and sel at 0, tuki null and cdate stamped by the
    ''' database. No duplicate check is made, so calling it twice gives two rows with the same
    ''' chkkey.
    ''' </summary>
    Public Function J01公集1() As Boolean

        Dim blnRet As Boolean = False

        ' The key is the four-digit year, "000000", TCD padded to 2, HCD padded to 3 and div
        ' padded to 2. For example, TCD 5, HCD 12 and div 1 end the key with "00000005" "012"
        ' "01". Values wider than the pad keep all their digits, which lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim strSQL As String = ""

        Try

            strSQL = "insert into JISY01公 ("
            strSQL += " nendo"
            strSQL += ",tuki"
            strSQL += ",tcd"
            strSQL += ",hcd"
            strSQL += ",div"
            strSQL += ",chkkey"
            strSQL += ",j0061"
            strSQL += ",j0062"
            strSQL += ",j0063"
            strSQL += ",j0064"
            strSQL += ",j0065"
            strSQL += ",j0066"
            strSQL += ",j0071"
            strSQL += ",j0072"
            strSQL += ",j0073"
            strSQL += ",j0074"
            strSQL += ",j0081"
            strSQL += ",j0082"
            strSQL += ",j0083"
            strSQL += ",j0084"
            strSQL += ",j0091"
            strSQL += ",j0092"
            strSQL += ",j0093"
            strSQL += ",j0094"
            strSQL += ",j0121"
            strSQL += ",j0122"
            strSQL += ",j0123"
            strSQL += ",j0124"
            strSQL += ",j0141"
            strSQL += ",j0142"
            strSQL += ",j0143"
            strSQL += ",j0144"
            strSQL += ",j0171"
            strSQL += ",j0172"
            strSQL += ",j0173"
            strSQL += ",j0174"
            strSQL += ",sel"
            strSQL += ",cdate"


            strSQL += ")"

            strSQL += " VALUES("
            ' NENDO uses the same Date-to-text conversion as the DELETE, so the stored text
            ' matches what J01公集0 and J01公集2 later compare against.
            strSQL += " '" & gﾈﾝﾄﾞ & "'"
            strSQL += ",null"
            strSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            strSQL += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strSQL += "," & gdiv.ToString
            strSQL += ",'" & gchkkey & "'"
            strSQL += ",0"	'j0061
            strSQL += ",0"	'j0062
            strSQL += ",0"	'j0063
            strSQL += ",0"	'j0064
            strSQL += ",0"	'j0065
            strSQL += ",0"	'j0066
            strSQL += ",0"	'j0071
            strSQL += ",0"	'j0072
            strSQL += ",0"	'j0073
            strSQL += ",0"	'j0074
            strSQL += ",0"	'j0081
            strSQL += ",0"	'j0082
            strSQL += ",0"	'j0083
            strSQL += ",0"	'j0084
            strSQL += ",0"	'j0091
            strSQL += ",0"	'j0092
            strSQL += ",0"	'j0093
            strSQL += ",0"	'j0094	
            strSQL += ",0"	'j0121
            strSQL += ",0"	'j0122
            strSQL += ",0"	'j0123
            strSQL += ",0"	'j0124
            strSQL += ",0"	'j0141
            strSQL += ",0"	'j0142
            strSQL += ",0"	'j0143
            strSQL += ",0"	'j0144
            strSQL += ",0"	'j0171
            strSQL += ",0"	'j0172
            strSQL += ",0"	'j0173
            strSQL += ",0"	'j0174
            strSQL += ",0"	'sel
            ' now() is evaluated by the database server, not by this process.
            strSQL += ", now()"

            strSQL += ");"

            db.ExecuteSql(strSQL)

            blnRet = True

        Catch ex As Exception
            Throw New Exception("J01公集1 " + ex.Message, ex)
        End Try

        Return blnRet

    End Function

    ''' <summary>
    ''' Rewrites the computed columns of every JISY01公 row for the year and TCD whose HCD is 999. It
    ''' returns True when no such row exists as well. J01公集2 only touches HCD-999 rows, so a row
    ''' inserted by J01公集1 is picked up only when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 999.
    ''' </summary>
    Public Function J01公集2() As Boolean
        Dim blnRet As Boolean = False
        Dim strSQL As String = ""
        Dim drdr As OdbcDataReader = Nothing
        Dim drdr2 As OdbcDataReader = Nothing

        Try
            strSQL = "select "
            strSQL += " tb1.PKSEQ as tb1_PKSEQ"
            strSQL += " from JISY01公 as tb1"
            strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                            & "  and  tb1.HCD = 999 "
            ' The outer reader yields only PKSEQ values. It stays open while each row is re-read
            ' and updated below.
            drdr = db.ExecuteSql2(strSQL)

            If drdr.HasRows = True Then
                While drdr.Read
                    strSQL = "select "
                    strSQL += " tb1.NENDO as tb1_NENDO"
                    strSQL += ",tb1.TUKI as tb1_TUKI"
                    strSQL += ",tb1.TCD as tb1_TCD"
                    strSQL += ",tb1.HCD as tb1_HCD"
                    strSQL += ",tb1.DIV as tb1_DIV"
                    strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL += ",tb1.J0061 as tb1_J0061"
                    strSQL += ",tb1.J0062 as tb1_J0062"
                    strSQL += ",tb1.J0063 as tb1_J0063"
                    strSQL += ",tb1.J0064 as tb1_J0064"
                    strSQL += ",tb1.J0065 as tb1_J0065"
                    strSQL += ",tb1.J0066 as tb1_J0066"
                    strSQL += ",tb1.J0071 as tb1_J0071"
                    strSQL += ",tb1.J0072 as tb1_J0072"
                    strSQL += ",tb1.J0073 as tb1_J0073"
                    strSQL += ",tb1.J0074 as tb1_J0074"
                    strSQL += ",tb1.J0081 as tb1_J0081"
                    strSQL += ",tb1.J0082 as tb1_J0082"
                    strSQL += ",tb1.J0083 as tb1_J0083"
                    strSQL += ",tb1.J0084 as tb1_J0084"
                    strSQL += ",tb1.J0091 as tb1_J0091"
                    strSQL += ",tb1.J0092 as tb1_J0092"
                    strSQL += ",tb1.J0093 as tb1_J0093"
                    strSQL += ",tb1.J0094 as tb1_J0094"
                    strSQL += ",tb1.J0121 as tb1_J0121"
                    strSQL += ",tb1.J0122 as tb1_J0122"
                    strSQL += ",tb1.J0123 as tb1_J0123"
                    strSQL += ",tb1.J0124 as tb1_J0124"
                    strSQL += ",tb1.J0141 as tb1_J0141"
                    strSQL += ",tb1.J0142 as tb1_J0142"
                    strSQL += ",tb1.J0143 as tb1_J0143"
                    strSQL += ",tb1.J0144 as tb1_J0144"
                    strSQL += ",tb1.J0171 as tb1_J0171"
                    strSQL += ",tb1.J0172 as tb1_J0172"
                    strSQL += ",tb1.J0173 as tb1_J0173"
                    strSQL += ",tb1.J0174 as tb1_J0174"
                    strSQL += ",tb1.SEL as tb1_SEL"
                    strSQL += ",tb1.CDATE as tb1_CDATE"
                    strSQL += " from JISY01公 as tb1"
                    strSQL += " where PKSEQ = " & drdr("tb1_PKSEQ") & ";"

                    ' Re-reads the full row by its PKSEQ to get the stored J0082, J0092, J0122,
                    ' J0142, J0171 and J0172 before they are compared with the new values.
                    drdr2 = db.ExecuteSql2(strSQL)
                    drdr2.Read()

                    ' The four current figures come from Refer2 on JISY11公, columns J0062, J0112,
                    ' J0132 and J0172. They use gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ in the condition, not the row's own
                    ' HCD of 999.
                    Dim デ110亜H熱費EL函数 As Decimal
                    デ110亜H熱費EL函数 = Refer2("JISY11公", "J0062", "NENDO = '" & gﾈﾝﾄﾞ & "'" _
                                     & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                     & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    ' Each Tmp value is the figure currently stored in the row. It is compared
                    ' with the matching current Refer2 figure below.
                    Dim TmpRuikei亜H熱費 As Decimal = drdr2("tb1_J0082")


                    Dim デ110亜H燃料費EL函数 As Decimal
                    デ110亜H燃料費EL函数 = Refer2("JISY11公", "J0112", "NENDO = '" & gﾈﾝﾄﾞ & "'" _
                                     & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                     & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    Dim TmpRuikei亜H燃料費 As Decimal = drdr2("tb1_J0092")

                    Dim デ110亜H送配電費EL函数 As Decimal
                    デ110亜H送配電費EL函数 = Refer2("JISY11公", "J0132", "NENDO = '" & gﾈﾝﾄﾞ & "'" _
                                     & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                     & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    Dim TmpRuikei亜H送配電費 As Decimal = drdr2("tb1_J0122")

                    Dim デ110亜H熱料費EL函数 As Decimal
                    デ110亜H熱料費EL函数 = Refer2("JISY11公", "J0172", "NENDO = '" & gﾈﾝﾄﾞ & "'" _
                                     & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                                     & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    Dim TmpRuikei亜H熱料費 As Decimal = drdr2("tb1_J0142")


                    ' 合計1 and 合計2 are the row's J0171 and J0172 as read before this update. Both
                    ' go into the totals unchanged.
                    Dim 合計1 As Decimal = drdr2("tb1_J0171")
                    Dim 合計2 As Decimal = drdr2("tb1_J0172")

                    ' The current total adds the four Refer2 figures and 合計1. The previous total
                    ' adds the four stored figures and 合計2. For example, 10+20+30+40+5 gives 105.
                    Dim デ110亜H燃料費 As Decimal = デ110亜H熱費EL函数 + デ110亜H燃料費EL函数 + デ110亜H熱料費EL函数 _
                                 + デ110亜H送配電費EL函数 + 合計1

                    Dim 前年度デ110亜H燃料費 As Decimal = TmpRuikei亜H熱費 + TmpRuikei亜H燃料費 + TmpRuikei亜H熱料費 _
                                   + TmpRuikei亜H送配電費 + 合計2

                    strSQL = "UPDATE JISY01公 SET "

                    ' J0061 and J0065 each combine with + the JISY10公 results for DIV 00 and DIV
                    ' 01; those two DIV values are fixed in the condition text.
                    strSQL = strSQL & " J0061 =  " &
                                        Refer2("JISY10公",
                                               "J0533",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00",
                                               "") +
                                        Refer2("JISY10公",
                                               "J0533",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01",
                                               "")

                    ' J0062, J0063, J0064 and J0066 each take a single Refer2 result from
                    ' JISY07001C公 under the year, TCD and HCD condition.
                    strSQL = strSQL & ",J0062 =  " &
                                        Refer2("JISY07001C公",
                                               "J5225",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                               "")

                    strSQL = strSQL & ",J0063 =  " &
                                        Refer2("JISY07001C公",
                                               "J5264",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                               "")

                    strSQL = strSQL & ",J0064 =  " &
                                        Refer2("JISY07001C公",
                                               "J5214",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                               "")

                    strSQL = strSQL & ",J0065 =  " &
                                        Refer2("JISY10公",
                                               "J0071",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00",
                                               "") +
                                        Refer2("JISY10公",
                                               "J0071",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01",
                                               "")


                    strSQL = strSQL & ",J0066 =  " &
                                        Refer2("JISY07001C公",
                                               "J5341",
                                               "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                               "")

                    ' J0071 receives the current total and J0072 the previous total. J0072 is
                    ' rebuilt from the row's stored columns rather than from an earlier J0071.
                    strSQL = strSQL & ",J0071 =  " & デ110亜H燃料費

                    strSQL = strSQL & ",J0072 =  " & 前年度デ110亜H燃料費

                    ' The difference is split into two non-negative columns. For example, current
                    ' 120 and previous 100 give J0073 = 20 and J0074 = 0, while 90 against 100
                    ' gives 0 and 10. Equal totals give 0 in both.
                    strSQL = strSQL & ",J0073 =  " & _
                             If(デ110亜H燃料費 > 前年度デ110亜H燃料費,
                                デ110亜H燃料費 - 前年度デ110亜H燃料費, 0)
                    strSQL = strSQL & ",J0074 =  " & _
                             If(前年度デ110亜H燃料費 > デ110亜H燃料費,
                                前年度デ110亜H燃料費 - デ110亜H燃料費, 0)

                    ' Only the current figure and its up/down split are written for this group.
                    ' J0082 keeps its stored value, which is the TmpRuikei亜H熱費 just compared. The
                    ' same pattern repeats for J009x, J012x and J014x.
                    strSQL = strSQL & ",J0081 =  " & デ110亜H熱費EL函数
                    '---------------------
                    strSQL = strSQL & ",J0083 =  " & _
                             If(デ110亜H熱費EL函数 > TmpRuikei亜H熱費,
                                デ110亜H熱費EL函数 - TmpRuikei亜H熱費, 0)
                    strSQL = strSQL & ",J0084 =  " & _
                             If(TmpRuikei亜H熱費 > デ110亜H熱費EL函数,
                                TmpRuikei亜H熱費 - デ110亜H熱費EL函数, 0)


                    strSQL = strSQL & ",J0091 =  " & デ110亜H燃料費EL函数
                    '---------------------
                    strSQL = strSQL & ",J0093 =  " & _
                        If(デ110亜H燃料費EL函数 > TmpRuikei亜H燃料費,
                           デ110亜H燃料費EL函数 - TmpRuikei亜H燃料費, 0)
                    strSQL = strSQL & ",J0094 =  " & _
                             If(TmpRuikei亜H燃料費 > デ110亜H燃料費EL函数,
                                TmpRuikei亜H燃料費 - デ110亜H燃料費EL函数, 0)

                    strSQL = strSQL & ",J0121 =  " & デ110亜H送配電費EL函数
                    '---------------------
                    strSQL = strSQL & ",J0123 =  " & _
                             If(デ110亜H送配電費EL函数 > TmpRuikei亜H送配電費,
                                デ110亜H送配電費EL函数 - TmpRuikei亜H送配電費, 0)
                    strSQL = strSQL & ",J0124 =  " & _
                           If(TmpRuikei亜H送配電費 > デ110亜H送配電費EL函数,
                              TmpRuikei亜H送配電費 - デ110亜H送配電費EL函数, 0)

                    strSQL = strSQL & ",J0141 =  " & デ110亜H熱料費EL函数
                    '---------------------
                    strSQL = strSQL & ",J0143 =  " & _
                             If(デ110亜H熱料費EL函数 > TmpRuikei亜H熱料費,
                                デ110亜H熱料費EL函数 - TmpRuikei亜H熱料費, 0)
                    strSQL = strSQL & ",J0144 =  " & _
                            If(TmpRuikei亜H熱料費 > デ110亜H熱料費EL函数,
                               TmpRuikei亜H熱料費 - デ110亜H熱料費EL函数, 0)

                    '---------------------
                    strSQL = strSQL & ",J0173 =  " & _
                             If(合計1 > 合計2, 合計1 - 合計2, 0)
                    ' J0173 and J0174 split the difference between the stored J0171 and J0172 the
                    ' same way. Neither J0171 nor J0172 is rewritten.
                    strSQL = strSQL & ",J0174 =  " & _
                             If(合計2 > 合計1, 合計2 - 合計1, 0)

                    ' Targets the same row through the outer reader's PKSEQ, so each loop pass
                    ' updates exactly the row it read.
                    strSQL += " where PKSEQ = " & drdr("tb1_PKSEQ") & ";"

                    ' The per-row reader is released before the UPDATE is sent, so only the outer
                    ' reader is open while the statement runs.
                    drdr2.Dispose()

                    db.ExecuteSql(strSQL)

                End While
            End If
            blnRet = True
        Catch ex As Exception
            Throw New Exception("J01公集2 " + ex.Message, ex)
        Finally
            ' Releases whichever readers exist when the loop ends or an exception escapes; Nothing
            ' is skipped for either one.
            If drdr2 IsNot Nothing Then drdr2.Dispose()
            If drdr IsNot Nothing Then drdr.Dispose()

        End Try
        Return blnRet
    End Function

#End Region


    ''' <summary>
    ''' Deletes the year's DIV 01 rows from JISY06公 for every TCD and HCD, since neither is in the
    ''' condition.
    ''' </summary>
    Public Function J05H公集0() As Boolean

        Dim blnRet As Boolean = False

        Dim strSQL As String = ""

        '事前のデータ削除
        strSQL = "  Delete From JISY06公 as tb1 "
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
         & "  and  DIV = 01 "

        Try

            db.ExecuteSql(strSQL)

            blnRet = True

        Catch ex As Exception
            Throw New Exception("J05H公集0 " + ex.Message, ex)
        End Try

        Return blnRet

    End Function

#End Region

End Class
