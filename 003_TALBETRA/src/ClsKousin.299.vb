' Builds a work table of per-row self-payment figures and then numbers its rows within each
' insurer. J06031更11 empties JISY07WK and reads the matching JISY08F121 rows for the current year
' and prefecture. It adds in amounts from each row's DIV+30 partner and from JISY09F11, then
' inserts one work row per source row. J06031更ST reads JISY07WK back and overwrites DIV with a
' running number per TCD/HCD, so it depends on J06031更11 having filled the table first. Both
' methods rethrow failures prefixed with their own name and dispose their reader in Finally.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports System.Web.UI.WebControls


Partial Public Class ClsKousin


    '
    '更新メソッド
    '（自己負担額情報(05/06/07)データ作成　医科76000～）
    '+++++++++++++++++++++++
    '+   J06031更11        +
    '+++++++++++++++++++++++
    '
    Function J06031更11(ByVal gikbn1 As Integer) As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim gSQL, sSQL As String
        ' Sum of the two separately rounded parts, written to J0045.
        Dim w金額 As Decimal
        Dim s合計ＳＳＳＳ_療養給付 As Decimal
        Dim s合計ＳＳＳＳ_療養費 As Decimal
        Dim s合計ＳＳＳＳ_計 As Decimal
        ' J0017 of the current row, used as the multiplier for both the 療養給付 and 療養費 parts and
        ' also copied as is into J0044.
        Dim s合計ＳＳＳＳ_自己負担額 As Decimal
        Dim s自己一部負担金_療養給付 As Decimal
        Dim s自己一部負担金_療養費 As Decimal

        ' Emptying the work table first means each run leaves only the rows inserted below. This
        ' runs before the Try, so a failure here is not prefixed with the method name.
        db.ExecuteSql("Delete From JISY07WK")   '治療用WK        

        gSQL = "select "
        gSQL &= " tb1.NENDO as tb1_NENDO"
        gSQL &= ",tb1.TUKI as tb1_TUKI"
        gSQL &= ",tb1.TCD as tb1_TCD"
        gSQL &= ",tb1.HCD as tb1_HCD"
        gSQL &= ",tb1.DIV as tb1_DIV"
        gSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        gSQL &= ",tb1.J0001 as tb1_J0001"
        gSQL &= ",tb1.J0002 as tb1_J0002"
        gSQL &= ",tb1.J0003 as tb1_J0003"
        gSQL &= ",tb1.J0004 as tb1_J0004"
        gSQL &= ",tb1.J0010 as tb1_J0010"
        gSQL &= ",tb1.J0011 as tb1_J0011"
        gSQL &= ",tb1.J0014 as tb1_J0014"
        gSQL &= ",tb1.J0017 as tb1_J0017"
        gSQL &= " from JISY08F121 as tb1"                            '受給者台帳
        ' gikbn1 picks the insurer filter: 0 keeps only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps
        ' insurers whose 保険者マスタ SEL is 1, and any other value matches no row. Only DIV 1 to 30
        ' rows are read. A row also qualifies when its own J0011 is zero, as long as J0011 is
        ' nonzero in its DIV+30 partner or in the JISY09F11 rows at the same or +30 DIV.
        gSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                              " " & _
                              " and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                              " and  ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                                " and   " & gikbn1.ToString & " = 0) " & _
                              "or ( " & _
                                       "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
                                        " =" & " 1 " & _
                                        " and   " & gikbn1.ToString & "= 1))" & _
                              " " & _
                              " and  tb1.J0010<>'' " & _
                              " and  tb1.HCD between 300 and 887 " & _
                              " and  tb1.DIV between 01 and 30 " & _
                              " and  (tb1.J0011<>0 " & _
                              " or  ( (select J0011 from JISY08F121 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0) " & _
                              " or   (select J0011 from JISY09F11 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV) <>0 " & _
                              " or   (select J0011 from JISY09F11 where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)" & _
                              " "
        Try

            odr = db.ExecuteSql2(gSQL)

            ' With no matching rows the loop is skipped and the method still returns True, leaving
            ' the work table empty.
            If odr.HasRows Then
                ' 療養給付 is the row's own J0011-J0014 plus the same difference from the DIV+30 row
                ' fetched through Refer2. Because + binds tighter than &, the key is computed as a
                ' number first, so DIV 5 looks up DIV 35. 療養費 adds that difference from JISY09F11
                ' at DIV and at DIV+30. Each part is multiplied by J0017 and rounded on its own
                ' before the two are summed. For example, 1200 and 300 with J0017 at 0.3 give 360
                ' and 90, so J0045 becomes 450.
                Do While odr.Read

                    '一般の給付額（現物給付額）（療養の給付は外来と入院の合計）
                    s合計ＳＳＳＳ_療養給付 = CDec(odr("tb1_J0011") - odr("tb1_J0014") _
                                           + Refer2("JISY08F121", "J0011-J0014", _
                                                           "NENDO = '" & Replace(odr("tb1_NENDO") & "", "'", "''") & "' And" & _
                                                           " TCD = " & odr("tb1_TCD") & " And" & _
                                                           " HCD = " & odr("tb1_HCD") & " And" & _
                                                         " DIV = " & odr("tb1_DIV") + 30, "") _
                                           + 0)

                    '一般の給付額（現金給付額）（療養費等に算入されるもの）（療養費と原爆は外来と入院の合計）
                    s合計ＳＳＳＳ_療養費 = CDec( _
                                                Refer2("JISY09F11", "J0011-J0014", _
                                                       "NENDO = '" & Replace(odr("tb1_NENDO") & "", "'", "''") & "'" & _
                                                       " And " & "TCD" & " = " & odr("tb1_TCD") & _
                                                       " And " & "HCD" & " = " & odr("tb1_HCD") & _
                                                       " And " & "DIV" & " = " & odr("tb1_DIV"), "" _
                                                 ) _
                                                ) _
                                            + CDec( _
                                                    Refer2("JISY09F11", "J0011-J0014", _
                                                           "NENDO = '" & Replace(odr("tb1_NENDO") & "", "'", "''") & "'" & _
                                                           " And " & "TCD" & " = " & odr("tb1_TCD") & _
                                                           " And " & "HCD" & " = " & odr("tb1_HCD") & _
                                                           " And " & "DIV" & " = " & odr("tb1_DIV") + 30, "" _
                                                     ) _
                                                  ) _
                                            + 0
                    '一般の給付額総額
                    s合計ＳＳＳＳ_計 = s合計ＳＳＳＳ_療養給付 + s合計ＳＳＳＳ_療養費
                    '自己負担額
                    s合計ＳＳＳＳ_自己負担額 = CDec(odr("tb1_J0017") + 0)

                    ''--新規
                    '自己一部負担金_療養給付
                    s自己一部負担金_療養給付 = Me.cm.Round(s合計ＳＳＳＳ_療養給付 * s合計ＳＳＳＳ_自己負担額, 0, 1)
                    '自己一部負担金_療養費
                    s自己一部負担金_療養費 = Me.cm.Round(s合計ＳＳＳＳ_療養費 * s合計ＳＳＳＳ_自己負担額, 0, 1)
                    ''--

                    '自己負担額
                    w金額 = CDec(s自己一部負担金_療養給付 + s自己一部負担金_療養費)

                    ' J0010 goes into J0040, the combined total into J0041, a fixed 0 into J0042,
                    ' the raw J0017 into J0044 and the summed amount into J0045. Text values have
                    ' single quotes doubled, and TCD and HCD are written unquoted.
                    sSQL = "insert into JISY07WK("
                    sSQL &= "  NENDO"
                    sSQL &= " ,TUKI"
                    sSQL &= " ,TCD"
                    sSQL &= " ,HCD"
                    sSQL &= " ,DIV"
                    sSQL &= " ,CHKKEY"
                    sSQL &= " ,J0001"
                    sSQL &= " ,J0002"
                    sSQL &= " ,J0003"
                    sSQL &= " ,J0004"
                    sSQL &= " ,J0040"
                    sSQL &= " ,J0041"
                    sSQL &= " ,J0042"
                    sSQL &= " ,J0044"
                    sSQL &= " ,J0045"
                    sSQL &= ")"
                    sSQL &= " values("
                    sSQL &= " " & "'" & Replace(odr("tb1_NENDO") & "", "'", "''") & "'"
                    ' TUKI is the only column that becomes SQL null when the source is DBNull; the
                    ' others are quoted even when empty.
                    sSQL &= "," & IIf(IsDBNull(odr("tb1_TUKI")), "null", "'" & Replace(odr("tb1_TUKI") & "", "'", "''") & "'")
                    sSQL &= "," & odr("tb1_TCD").ToString
                    sSQL &= "," & odr("tb1_HCD").ToString
                    ' DIV is copied unchanged here and is later replaced with a sequence number by
                    ' J06031更ST.
                    sSQL &= "," & "'" & Replace(odr("tb1_DIV") & "", "'", "''") & "'"
                    ' CHKKEY is the value J06031更ST uses to find this row again when renumbering
                    ' it.
                    sSQL &= "," & "'" & Replace(odr("tb1_CHKKEY") & "", "'", "''") & "'"
                    sSQL &= "," & "'" & Replace(odr("tb1_J0001") & "", "'", "''") & "'"
                    sSQL &= "," & "'" & Replace(odr("tb1_J0002") & "", "'", "''") & "'"
                    sSQL &= "," & "'" & Replace(odr("tb1_J0003") & "", "'", "''") & "'"
                    sSQL &= "," & "'" & Replace(odr("tb1_J0004") & "", "'", "''") & "'"
                    sSQL &= "," & "'" & Replace(odr("tb1_J0010") & "", "'", "''") & "'"
                    sSQL &= "," & "'" & CDec(s合計ＳＳＳＳ_計) & "'"
                    sSQL &= "," & 0
                    sSQL &= "," & "'" & odr("tb1_J0017") + 0 & "'"
                    sSQL &= "," & "'" & CDec(w金額) & "'"
                    sSQL &= ");"

                    db.ExecuteSql(sSQL)

                Loop
            End If

            ' Success is the only path that returns; any error leaves through the rethrow below,
            ' so this method never returns False.
            Return True

        Catch ex As Exception
            ' The original exception is kept as InnerException and the method name is put in front
            ' of its message.
            Throw New Exception("J06031更11 " & ex.Message, ex)

        Finally
            ' The reader is disposed whether the loop finished or threw.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try

    End Function

    '
    '更新メソッド
    '（自己負担額情報(05/06/07)データ作成　医科76000～）
    '+++++++++++++++++++++++
    '+   J06031更ST        +
    '+++++++++++++++++++++++
    '
    Public Function J06031更ST() As Boolean
        Dim odr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim gSQL, sSQL As String
        ' These start at 0, so the first row read always begins a new group; the fill query only
        ' stores HCD values of 300 to 887.
        Dim i道府県番号 As Integer = 0
        Dim i保険者番号 As Integer = 0
        Dim i連番 As Integer = 0
        gSQL = "select "
        gSQL &= " tb1.NENDO as tb1_NENDO"
        gSQL &= ",tb1.TUKI as tb1_TUKI"
        gSQL &= ",tb1.TCD as tb1_TCD"
        gSQL &= ",tb1.HCD as tb1_HCD"
        gSQL &= ",tb1.DIV as tb1_DIV"
        gSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        gSQL &= ",tb1.J0001 as tb1_J0001"
        gSQL &= ",tb1.J0002 as tb1_J0002"
        gSQL &= ",tb1.J0003 as tb1_J0003"
        gSQL &= ",tb1.J0004 as tb1_J0004"
        gSQL &= ",tb1.J0040 as tb1_J0040"
        gSQL &= ",tb1.J0041 as tb1_J0041"
        gSQL &= ",tb1.J0042 as tb1_J0042"
        gSQL &= ",tb1.J0044 as tb1_J0044"
        gSQL &= ",tb1.J0045 as tb1_J0045"
        gSQL &= " from JISY07WK as tb1"
        ' Sorting by HCD, then J0041 descending, then J0001 places each insurer's rows together
        ' with the largest total first. That grouping is what lets one counter number them in
        ' order.
        gSQL &= " order by tb1.HCD,tb1.J0041 desc,tb1.J0001;"
        Try
            odr = db.ExecuteSql2(gSQL)

            If odr.HasRows Then
                Do While odr.Read
                    ' A change of TCD or HCD restarts the count. For example, rows with HCD 301,
                    ' 301 and 302 get DIV 1, 2 and 1. Within one run the fill query stores a
                    ' single TCD, so in practice HCD drives the break.
                    If i道府県番号 <> odr("tb1_TCD") Or _
                       i保険者番号 <> odr("tb1_HCD") Then
                        i道府県番号 = CType(odr("tb1_TCD"), Integer)
                        i保険者番号 = CType(odr("tb1_HCD"), Integer)
                        i連番 = 1
                    Else
                        i連番 = i連番 + 1
                    End If

                    ' The row's DIV is overwritten with its sequence number, matched by CHKKEY.
                    ' Every row carrying the same CHKKEY receives the same number.
                    sSQL = "UPDATE JISY07WK SET "
                    sSQL &= " DIV =  " & i連番
                    sSQL &= " where CHKKEY ='" & Replace(odr("tb1_CHKKEY") & "", "'", "''") & "';"

                    db.ExecuteSql(sSQL)
                Loop
            End If
            Return True

        Catch ex As Exception
            ' The original exception is kept as InnerException, with this method's name put in
            ' front of the message.
            Throw New Exception("J06031更ST " & ex.Message, ex)

        Finally
            ' The reader is disposed even when an update inside the loop throws.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try

    End Function
End Class
