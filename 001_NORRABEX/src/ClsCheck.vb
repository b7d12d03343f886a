' Runs consistency checks that compare pairs of counts across ODBC summary tables and records each
' comparison as a code, the two values and a ○ or × mark. Open must run first to create the shared
' dbj wrapper that every query goes through, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ must be
' set beforehand because the check queries read them. Each CHK method inserts one wide HJERRW row
' per selected source row. HJERR作 then copies every numbered slot into its own HJERR row, and
' ERRCD削 deletes the rows left without a code. Refer, Refer2, Refer3, Exist and the two date
' converters are small lookups on the same connection.
Imports System.Data.Odbc
Imports System.Web

Public Class ClsCheck

    ''' <summary>
    ''' Holds whichever wrapper Open created. It is typed Object, so every call on it (Connect,
    ''' ExecuteSql, ExecuteSql2, GetSchema, Disconnect, Dispose) is late-bound and is only resolved
    ''' when it is reached at run time. Every query method in the class goes through it. It stays
    ''' Nothing until Open has run, so a method called before Open fails on its first use of dbj.
    ''' </summary>
    Public dbj As Object

    ''' <summary>
    ''' Chooses which wrapper type Open builds and whether Close disposes it. Close reads the value
    ''' at the time it runs, so changing this between Open and Close changes the disposal decision
    ''' but not the object already held in dbj.
    ''' </summary>
    Public gBack As Boolean = False

    '変数格納
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and this field are concatenated as numbers into the WHERE clause of every CHK
    ''' method. TCD must equal the first. In selection mode 0, HCD must also equal this one. Both
    ''' stay 0 until the caller assigns them.
    ''' </summary>
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' gﾈﾝﾄﾞ chooses the NENDO rows every CHK method reads and the HJERRMST rows HJERR作 looks up.
    ''' Being a Date, it is turned into text by VB's implicit conversion when it is concatenated
    ''' into the quoted SQL literal. Matching therefore depends on that text agreeing with how the
    ''' database compares NENDO.
    ''' </summary>
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer

    Private gchkkey As String '暗号キー

    Dim cm As New ClsCommon

    ''' <summary>
    ''' Set True once Connect succeeds in either Open overload, and set back to False after Close
    ''' succeeds.
    ''' </summary>
    Dim ConFlg As Boolean = False

    ''' <summary>
    ''' Creates a fresh wrapper in dbj and connects it with the wrapper's default settings. The
    ''' method never hands back False. It returns True on success, and any failure is rethrown with
    ''' 'Open ' prefixed to the message and the original kept as InnerException, so callers must
    ''' catch rather than test the result.
    ''' </summary>
    Public Function Open() As Boolean

        ' Each call overwrites dbj with a new object. An object left there by an earlier Open is
        ' not disconnected here.
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If
        Open = False
        Try

            dbj.Connect()
            ConFlg = True

            Open = True
        Catch ex As Exception
            ' Every method in this class wraps failures this way: its own name is prepended and
            ' the caught exception becomes InnerException. A failure inside Refer called from
            ' HJERR作 therefore surfaces with a message that starts 'HJERR作 Refer '.
            Throw New Exception("Open " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Behaves like Open() except that the given DSN name is passed to Connect, selecting the data
    ''' source explicitly instead of the wrapper's default.
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean

        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If
        Open = False
        Try
            dbj.Connect(pDsn)
            ConFlg = True

            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Disconnects dbj and, unless gBack is set, also disposes it. Returns True or rethrows with a
    ''' 'Close ' prefix. It needs a prior Open, because dbj is Nothing until then.
    ''' </summary>
    Public Function Close() As Boolean

        Close = False
        Try
            dbj.Disconnect()
            ' Only the wrapper built while gBack is False gets disposed. With gBack True the
            ' wrapper is disconnected but kept in dbj.
            If gBack = False Then
                dbj.Dispose()
            End If
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' HJERRW削
    ''' </summary>
    Public Function HJERRW削() As Boolean
        ' Clears both result tables in one batch so that a new run starts empty. HJERR作 only
        ' appends and the CHK methods insert without looking for existing rows, so without this
        ' call rows from an earlier run would stay mixed in with the new ones.
        Dim sql As String
        HJERRW削 = False
        sql = " Delete From HJERR;"
        sql += " Delete From HJERRW;"

        Try
            dbj.ExecuteSql(sql)
            HJERRW削 = True
        Catch ex As Exception
            Throw New Exception("HJERRW削 " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' HJERRW削
    ''' </summary>
    Public Function HJERRW削2() As Boolean
        Dim sql As String
        HJERRW削2 = False
        ' Clears only HJERRW and leaves HJERR as it is. After HJERR作 has copied one batch of
        ' checks, a further batch can be staged in HJERRW and appended to the same HJERR results.
        sql = " Delete From HJERRW;"

        Try
            dbj.ExecuteSql(sql)
            HJERRW削2 = True
        Catch ex As Exception
            Throw New Exception("HJERRW削2 " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' HJERR作
    ''' </summary>
    ''' <returns>成否</returns>
    Public Function HJERR作(ByVal g回数 As Integer) As Boolean
        ' Unpivots HJERRW. Each HJERRW row holds numbered slots (ERRCDnn, 左辺nn, 右辺nn, 正誤nn), and
        ' this method copies slot ix of every row into its own HJERR row for ix = 1 to g回数. With 3
        ' HJERRW rows and g回数 = 8, 24 HJERR rows are inserted. A g回数 of 0 or less runs no query at
        ' all and still returns True.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        HJERR作 = False

        Try
            'HJERRWのデータをHJERRへコピーする
            For ix = 1 To g回数
                '抽出
                sql = "select "
                sql += " tb1.NENDO as tb1_NENDO"
                sql += ",tb1.TUKI as tb1_TUKI"
                sql += ",tb1.TCD as tb1_TCD"
                sql += ",tb1.HCD as tb1_HCD"
                sql += ",tb1.KBN as tb1_KBN"
                ' Puts the slot number into the column name and drops it from the alias. For ix =
                ' 3, ',tb1.ERRCD[tb2.NO] as tb1_ERRCD[tb2_NO]' becomes ',tb1.ERRCD03 as
                ' tb1_ERRCD', so the insert below reads the same alias on every pass.
                ' ToString("00") pads to two digits, matching the 01 to 35 column names the CHK
                ' methods write.
                sql += ",tb1.ERRCD[tb2.NO] as tb1_ERRCD[tb2_NO]".Replace("[tb2.NO]", ix.ToString("00")).Replace("[tb2_NO]", "")
                sql += ",tb1.様式 as tb1_様式"
                sql += ",tb1.左辺[tb2.NO] as tb1_左辺[tb2_NO]".Replace("[tb2.NO]", ix.ToString("00")).Replace("[tb2_NO]", "")
                sql += ",tb1.右辺[tb2.NO] as tb1_右辺[tb2_NO]".Replace("[tb2.NO]", ix.ToString("00")).Replace("[tb2_NO]", "")
                sql += ",tb1.正誤[tb2.NO] as tb1_正誤[tb2_NO]".Replace("[tb2.NO]", ix.ToString("00")).Replace("[tb2_NO]", "")
                sql += " from HJERRW as tb1"

                ' A new reader is opened for each slot number, and it stays open while the inserts
                ' below run through the same dbj.
                myReader = dbj.ExecuteSql2(sql)
                If myReader.HasRows Then
                    ' Read returns False after the last row, which ends the loop. The HasRows test
                    ' above skips the loop entirely when HJERRW has no rows.
                    Do Until myReader.Read <> True
                        'HJERR
                        sql1 = "insert into HJERR("
                        sql1 += "  NENDO"
                        sql1 += " ,TUKI"
                        sql1 += " ,TCD"
                        sql1 += " ,HCD"
                        sql1 += " ,KBN"
                        sql1 += " ,ERRCD"
                        sql1 += " ,様式"
                        sql1 += " ,対象項目"
                        sql1 += " ,ﾁｪｯｸ内容"
                        sql1 += " ,左辺"
                        sql1 += " ,右辺"
                        sql1 += " ,正誤"
                        sql1 += ")"
                        sql1 += " values("
                        sql1 += " '" + SqlStr(myReader("tb1_NENDO")) + "'"
                        ' TUKI keeps a database null as the literal null. Every other text value
                        ' goes through SqlStr, which writes a null as an empty string and doubles
                        ' any single quote.
                        sql1 += "," + IIf(IsDBNull(myReader("tb1_TUKI")), "null", "'" & SqlStr(myReader("tb1_TUKI")) & "'")
                        ' TCD, HCD and KBN are written unquoted, using the value's ToString, so
                        ' they go into HJERR as numeric literals.
                        sql1 += "," + myReader("tb1_TCD").ToString
                        sql1 += "," + myReader("tb1_HCD").ToString
                        sql1 += "," + myReader("tb1_KBN").ToString
                        ' A slot that the CHK insert left without a code arrives here as null or
                        ' '' and is stored as ''. ERRCD削 is what removes those rows afterwards.
                        sql1 += ",'" + SqlStr(myReader("tb1_ERRCD")) + "'"
                        sql1 += ",'" + SqlStr(myReader("tb1_様式")) + "'"
                        ' Looks up the text for this error code in HJERRMST, restricted to LEVEL
                        ' 00 and to NENDO equal to gﾈﾝﾄﾞ rather than the row's own NENDO. Refer
                        ' returns the first matching row's value, or '' when no row matches and
                        ' the column is text, so an unknown code still produces an HJERR row.
                        sql1 += ",'" + SqlStr(Refer("HJERRMST", "対象項目", "ERRCD = '" & SqlStr(myReader("tb1_ERRCD")) & "'" & " And " & "LEVEL" & " = " & "00" & " And " & "NENDO" & " = " & "'" & gﾈﾝﾄﾞ & "'")) + "'"
                        ' Same lookup for ﾁｪｯｸ内容. Together with the line above, every copied row
                        ' costs two extra queries besides its insert.
                        sql1 += ",'" + SqlStr(Refer("HJERRMST", "ﾁｪｯｸ内容", "ERRCD = '" & SqlStr(myReader("tb1_ERRCD")) & "'" & " And " & "LEVEL" & " = " & "00" & " And " & "NENDO" & " = " & "'" & gﾈﾝﾄﾞ & "'")) + "'"
                        sql1 += ",'" + SqlStr(myReader("tb1_左辺")) + "'"
                        sql1 += ",'" + SqlStr(myReader("tb1_右辺")) + "'"
                        sql1 += ",'" + SqlStr(myReader("tb1_正誤")) + "'"
                        sql1 += ");"
                        dbj.ExecuteSql(sql1)
                    Loop
                End If
                ' Closes this slot's reader before the next ix opens another. The Finally below
                ' covers the reader an exception leaves open.
                myReader.Dispose()
            Next ix

            ' Reached only when every slot pass and every insert succeeded.
            HJERR作 = True
        Catch ex As Exception
            Throw New Exception("HJERR作 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' 年齢集計表（特定健診）未受診者数 – HT02
    ''' </summary>
    ''' <param name="g選択">選択(0:保険者単位で検証  1:都道府県単位で検証)</param>
    ''' <returns></returns>
    Public Function HT022CHK2(ByVal g選択 As Integer) As Boolean
        ' Checks the five joined tables HENKT22 and HENKT222 to HENKT225 for each selected insurer
        ' and stores 25 comparisons, codes EHB2201 to EHB2225, in one HJERRW row. Most are
        ' equality tests between two columns. EHB2203, 2208, 2213, 2218 and 2223 instead pass when
        ' the left value is at least the right one.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        HT022CHK2 = False
        'MT01

        sql = "select "
        ' The tbN_ prefixes keep columns with the same name in different tables, such as NENDO,
        ' apart when they are read back by alias.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.H0011 as tb1_H0011"
        sql += ",tb1.H0251 as tb1_H0251"
        sql += ",tb1.H0012 as tb1_H0012"
        sql += ",tb1.H0253 as tb1_H0253"
        sql += ",tb1.H0014 as tb1_H0014"
        sql += ",tb1.H0304 as tb1_H0304"
        sql += ",tb1.H0231 as tb1_H0231"
        sql += ",tb1.H0301 as tb1_H0301"
        sql += ",tb1.H0233 as tb1_H0233"
        sql += ",tb1.H0302 as tb1_H0302"
        sql += ",tb2.H0311 as tb2_H0311"
        sql += ",tb2.H0831 as tb2_H0831"
        sql += ",tb2.H0312 as tb2_H0312"
        sql += ",tb2.H0833 as tb2_H0833"
        sql += ",tb2.H0314 as tb2_H0314"
        sql += ",tb2.H0324 as tb2_H0324"
        sql += ",tb2.H0811 as tb2_H0811"
        sql += ",tb2.H0321 as tb2_H0321"
        sql += ",tb2.H0813 as tb2_H0813"
        sql += ",tb2.H0322 as tb2_H0322"
        sql += ",tb3.H0401 as tb3_H0401"
        sql += ",tb3.H0911 as tb3_H0911"
        sql += ",tb3.H0402 as tb3_H0402"
        sql += ",tb3.H0913 as tb3_H0913"
        sql += ",tb3.H0404 as tb3_H0404"
        sql += ",tb3.H0414 as tb3_H0414"
        sql += ",tb3.H0891 as tb3_H0891"
        sql += ",tb3.H0411 as tb3_H0411"
        sql += ",tb3.H0893 as tb3_H0893"
        sql += ",tb3.H0412 as tb3_H0412"
        sql += ",tb4.H0491 as tb4_H0491"
        sql += ",tb4.H0991 as tb4_H0991"
        sql += ",tb4.H0492 as tb4_H0492"
        sql += ",tb4.H0993 as tb4_H0993"
        sql += ",tb4.H0494 as tb4_H0494"
        sql += ",tb4.H0504 as tb4_H0504"
        sql += ",tb4.H0971 as tb4_H0971"
        sql += ",tb4.H0501 as tb4_H0501"
        sql += ",tb4.H0973 as tb4_H0973"
        sql += ",tb4.H0502 as tb4_H0502"
        sql += ",tb5.H1001 as tb5_H1001"
        sql += ",tb5.H1251 as tb5_H1251"
        sql += ",tb5.H1002 as tb5_H1002"
        sql += ",tb5.H1253 as tb5_H1253"
        sql += ",tb5.H1004 as tb5_H1004"
        sql += ",tb5.H1014 as tb5_H1014"
        sql += ",tb5.H1231 as tb5_H1231"
        sql += ",tb5.H1011 as tb5_H1011"
        sql += ",tb5.H1233 as tb5_H1233"
        sql += ",tb5.H1012 as tb5_H1012"
        sql += " from HENKT22 as tb1"
        ' The inner joins match on NENDO, TCD and HCD. An insurer missing from any of the four
        ' extra tables gets no row at all, and so no check result, rather than a failed one.
        sql += " inner join HENKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql += " inner join HENKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql += " inner join HENKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sql += " inner join HENKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' g選択 is inlined as a literal so the database decides per row. With g選択 = 0, TCD 13 and
        ' insurer 5, the text reads '(0 = 0 and tb1.HCD = 5) or (0 = 1 and ...)', keeping only
        ' insurer 5. With 1, it keeps every insurer of that TCD whose 保険者マスタ.SEL is 1. Any other
        ' value makes both branches false and returns no rows. The key equalities after it restate
        ' the join conditions.
        sql += "  where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((" & g選択 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") or (" & g選択 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1)) and tb1.NENDO = tb2.NENDO and tb1.NENDO = tb3.NENDO and tb1.NENDO = tb4.NENDO and tb1.NENDO = tb5.NENDO and tb1.TCD = tb2.TCD and tb1.TCD = tb3.TCD and tb1.TCD = tb4.TCD and tb1.TCD = tb5.TCD and tb1.HCD = tb2.HCD and tb1.HCD = tb3.HCD and tb1.HCD = tb4.HCD and tb1.HCD = tb5.HCD"
        Try

            ' ExecuteSql2 returns an open OdbcDataReader. While it is being read, each row's
            ' insert is sent through ExecuteSql on the same dbj.
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                Do Until myReader.Read <> True
                    sql1 = "insert into HJERRW("
                    sql1 += "  NENDO"
                    sql1 += " ,TUKI"
                    sql1 += " ,TCD"
                    sql1 += " ,HCD"
                    sql1 += " ,KBN"
                    sql1 += " ,様式"
                    sql1 += " ,ERRCD01"
                    sql1 += " ,左辺01"
                    sql1 += " ,右辺01"
                    sql1 += " ,正誤01"
                    sql1 += " ,ERRCD02"
                    sql1 += " ,左辺02"
                    sql1 += " ,右辺02"
                    sql1 += " ,正誤02"
                    sql1 += " ,ERRCD03"
                    sql1 += " ,左辺03"
                    sql1 += " ,右辺03"
                    sql1 += " ,正誤03"
                    sql1 += " ,ERRCD04"
                    sql1 += " ,左辺04"
                    sql1 += " ,右辺04"
                    sql1 += " ,正誤04"
                    sql1 += " ,ERRCD05"
                    sql1 += " ,左辺05"
                    sql1 += " ,右辺05"
                    sql1 += " ,正誤05"
                    sql1 += " ,ERRCD06"
                    sql1 += " ,左辺06"
                    sql1 += " ,右辺06"
                    sql1 += " ,正誤06"
                    sql1 += " ,ERRCD07"
                    sql1 += " ,左辺07"
                    sql1 += " ,右辺07"
                    sql1 += " ,正誤07"
                    sql1 += " ,ERRCD08"
                    sql1 += " ,左辺08"
                    sql1 += " ,右辺08"
                    sql1 += " ,正誤08"
                    sql1 += " ,ERRCD09"
                    sql1 += " ,左辺09"
                    sql1 += " ,右辺09"
                    sql1 += " ,正誤09"
                    sql1 += " ,ERRCD10"
                    sql1 += " ,左辺10"
                    sql1 += " ,右辺10"
                    sql1 += " ,正誤10"
                    sql1 += " ,ERRCD11"
                    sql1 += " ,左辺11"
                    sql1 += " ,右辺11"
                    sql1 += " ,正誤11"
                    sql1 += " ,ERRCD12"
                    sql1 += " ,左辺12"
                    sql1 += " ,右辺12"
                    sql1 += " ,正誤12"
                    sql1 += " ,ERRCD13"
                    sql1 += " ,左辺13"
                    sql1 += " ,右辺13"
                    sql1 += " ,正誤13"
                    sql1 += " ,ERRCD14"
                    sql1 += " ,左辺14"
                    sql1 += " ,右辺14"
                    sql1 += " ,正誤14"
                    sql1 += " ,ERRCD15"
                    sql1 += " ,左辺15"
                    sql1 += " ,右辺15"
                    sql1 += " ,正誤15"
                    sql1 += " ,ERRCD16"
                    sql1 += " ,左辺16"
                    sql1 += " ,右辺16"
                    sql1 += " ,正誤16"
                    sql1 += " ,ERRCD17"
                    sql1 += " ,左辺17"
                    sql1 += " ,右辺17"
                    sql1 += " ,正誤17"
                    sql1 += " ,ERRCD18"
                    sql1 += " ,左辺18"
                    sql1 += " ,右辺18"
                    sql1 += " ,正誤18"
                    sql1 += " ,ERRCD19"
                    sql1 += " ,左辺19"
                    sql1 += " ,右辺19"
                    sql1 += " ,正誤19"
                    sql1 += " ,ERRCD20"
                    sql1 += " ,左辺20"
                    sql1 += " ,右辺20"
                    sql1 += " ,正誤20"
                    sql1 += " ,ERRCD21"
                    sql1 += " ,左辺21"
                    sql1 += " ,右辺21"
                    sql1 += " ,正誤21"
                    sql1 += " ,ERRCD22"
                    sql1 += " ,左辺22"
                    sql1 += " ,右辺22"
                    sql1 += " ,正誤22"
                    sql1 += " ,ERRCD23"
                    sql1 += " ,左辺23"
                    sql1 += " ,右辺23"
                    sql1 += " ,正誤23"
                    sql1 += " ,ERRCD24"
                    sql1 += " ,左辺24"
                    sql1 += " ,右辺24"
                    sql1 += " ,正誤24"
                    sql1 += " ,ERRCD25"
                    sql1 += " ,左辺25"
                    sql1 += " ,右辺25"
                    sql1 += " ,正誤25"
                    sql1 += ")"
                    sql1 += " values("
                    sql1 += " '" + myReader("tb1_NENDO") + "'"
                    ' TUKI is always written as null here, unlike in HJERR作, which carries TUKI
                    ' through from the source row.
                    sql1 += ",Null"
                    sql1 += "," + myReader("tb1_TCD").ToString
                    sql1 += "," + myReader("tb1_HCD").ToString
                    ' KBN 31 and the 様式 label are the same on every row this method writes.
                    sql1 += ",31"
                    sql1 += ",'組合特定(別添２－２)'"
                    ' Each check fills one four-column slot in the same order as the column list
                    ' above: the code, the left value, the right value and the mark. Adding or
                    ' removing a check means editing both lists in step, or the values shift into
                    ' the wrong columns.
                    sql1 += ",'EHB2201'"
                    ' '+ 0' forces a late-bound numeric addition on the Object column value. The
                    ' format then groups digits and shows no decimals: 1234567 becomes '1,234,567'
                    ' where the culture's group separator is a comma, and zero becomes '0' because
                    ' of the final 0 placeholder.
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0011") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0251") + 0) + "'"
                    ' The mark is '○' when the two numbers are equal and '×' otherwise. It is
                    ' emitted already quoted as an SQL literal.
                    sql1 += "," + If(myReader("tb1_H0011") + 0 = myReader("tb1_H0251") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2202'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0012") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0253") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_H0012") + 0 = myReader("tb1_H0253") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2203'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0014") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0304") + 0) + "'"
                    ' Unlike its neighbours, this check passes when the left value is greater than
                    ' or equal to the right one. For example, 120 against 100 gives '○' and 90
                    ' against 100 gives '×'.
                    sql1 += "," + If(myReader("tb1_H0014") + 0 >= myReader("tb1_H0304") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2204'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0231") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0301") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_H0231") + 0 = myReader("tb1_H0301") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2205'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0233") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0302") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_H0233") + 0 = myReader("tb1_H0302") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2206'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0311") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0831") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_H0311") + 0 = myReader("tb2_H0831") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2207'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0312") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0833") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_H0312") + 0 = myReader("tb2_H0833") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2208'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0314") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0324") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_H0314") + 0 >= myReader("tb2_H0324") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2209'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0811") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0321") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_H0811") + 0 = myReader("tb2_H0321") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2210'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0813") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_H0322") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_H0813") + 0 = myReader("tb2_H0322") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2211'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0401") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0911") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_H0401") + 0 = myReader("tb3_H0911") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2212'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0402") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0913") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_H0402") + 0 = myReader("tb3_H0913") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2213'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0404") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0414") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_H0404") + 0 >= myReader("tb3_H0414") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2214'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0891") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0411") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_H0891") + 0 = myReader("tb3_H0411") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2215'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0893") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_H0412") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_H0893") + 0 = myReader("tb3_H0412") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2216'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0491") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0991") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_H0491") + 0 = myReader("tb4_H0991") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2217'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0492") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0993") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_H0492") + 0 = myReader("tb4_H0993") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2218'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0494") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0504") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_H0494") + 0 >= myReader("tb4_H0504") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2219'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0971") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0501") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_H0971") + 0 = myReader("tb4_H0501") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2220'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0973") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_H0502") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_H0973") + 0 = myReader("tb4_H0502") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2221'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1001") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1251") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_H1001") + 0 = myReader("tb5_H1251") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2222'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1002") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1253") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_H1002") + 0 = myReader("tb5_H1253") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2223'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1004") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1014") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_H1004") + 0 >= myReader("tb5_H1014") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2224'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1231") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1011") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_H1231") + 0 = myReader("tb5_H1011") + 0, "'○'", "'×'")
                    sql1 += ",'EHB2225'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1233") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_H1012") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_H1233") + 0 = myReader("tb5_H1012") + 0, "'○'", "'×'")
                    sql1 += ");"

                    dbj.ExecuteSql(sql1)
                Loop
            End If
            ' An empty source result also counts as success and simply inserts nothing.
            HT022CHK2 = True
        Catch ex As Exception
            Throw New Exception("HT022CHK2 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' 特定健診対象者数及び特定保健指導利用者欄 – HT02
    ''' </summary>
    ''' <param name="g選択">選択(0:保険者単位で検証  1:都道府県単位で検証)</param>
    ''' <returns></returns>
    Public Function HT02CHK4(ByVal g選択 As Integer) As Boolean
        ' Compares HENKT02 counts for each selected insurer with values looked up in other tables
        ' and stores eight slots in one HJERRW row. Slots 1, 2 and 5 compare against HENKT01 for
        ' October 1 of the NENDO's year. Slots 6 to 8 compare against HENKT22 of the same NENDO.
        ' Slots 3 and 4 are always written empty.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        HT02CHK4 = False
        'MT01

        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.H0004 as tb1_H0004"
        sql += ",tb1.H0014 as tb1_H0014"
        sql += ",tb1.H0024 as tb1_H0024"
        sql += ",tb1.H0034 as tb1_H0034"
        sql += ",tb1.H0294 as tb1_H0294"
        sql += ",tb1.H0061 as tb1_H0061"
        sql += ",tb1.H0071 as tb1_H0071"
        sql += ",tb1.H0091 as tb1_H0091"
        sql += " from HENKT02 as tb1"
        ' Same selection rule as HT022CHK2. g選択 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer
        ' of the TCD flagged SEL = 1 in 保険者マスタ, and any other value keeps nothing.
        sql += "  where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((" & g選択 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") or (" & g選択 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try

            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                Do Until myReader.Read <> True
                    ' Reads SYSTEM from the first row 運用環境 returns, since no condition is given,
                    ' and yields 0 if there is no row. When the value is 1, slots 1, 2 and 5 carry
                    ' their codes. Otherwise their codes are '', so HJERR作 followed by ERRCD削
                    ' drops them, although their values and marks are still stored in HJERRW.
                    Dim H0005_rh As Decimal = Refer2("運用環境", "SYSTEM") 'go2015.11.19 1
                    ' Builds the HENKT01 key from the first four characters of NENDO's string form
                    ' plus '/10/01'. NENDO text starting '2020' gives TUKI = '2020/10/01'. Refer2
                    ' returns 0 when no row matches, so a missing month compares as 0.
                    Dim H0005 As Decimal = Refer2("HENKT01", "H0004", "TUKI = '" & myReader("tb1_NENDO").ToString.Substring(0, 4) & "/10/01' And TCD = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0005)
                    ' The three HENKT01 lookups, the three HENKT22 lookups and the 運用環境 read all
                    ' repeat for every source row, so each row costs seven queries before its
                    ' insert.
                    Dim H0015_rh As Decimal = Refer2("HENKT01", "H0014", "TUKI = '" & myReader("tb1_NENDO").ToString.Substring(0, 4) & "/10/01' And TCD = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0015_rh)
                    Dim H0295 As Decimal = Refer2("HENKT01", "H0294", "TUKI = '" & myReader("tb1_NENDO").ToString.Substring(0, 4) & "/10/01' And TCD = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0295)
                    ' 'H0013+H0023' contains '+', so Refer2 appends ' as item' and the database
                    ' returns the sum of the two columns. With H0013 = 40 and H0023 = 15, the
                    ' right side is 55.
                    Dim H0063 As Decimal = Refer2("HENKT22", "H0013+H0023", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0063)
                    Dim H0065 As Decimal = Refer2("HENKT22", "H0053", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0065)
                    Dim H0073 As Decimal = Refer2("HENKT22", "H0073", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0073)

                    '名寄せしていない
                    sql1 = "insert into HJERRW("
                    sql1 += "  NENDO"
                    sql1 += " ,TUKI"
                    sql1 += " ,TCD"
                    sql1 += " ,HCD"
                    sql1 += " ,KBN"
                    sql1 += " ,様式"
                    sql1 += " ,ERRCD01"
                    sql1 += " ,左辺01"
                    sql1 += " ,右辺01"
                    sql1 += " ,正誤01"
                    sql1 += " ,ERRCD02"
                    sql1 += " ,左辺02"
                    sql1 += " ,右辺02"
                    sql1 += " ,正誤02"
                    sql1 += " ,ERRCD03"
                    sql1 += " ,左辺03"
                    sql1 += " ,右辺03"
                    sql1 += " ,正誤03"
                    sql1 += " ,ERRCD04"
                    sql1 += " ,左辺04"
                    sql1 += " ,右辺04"
                    sql1 += " ,正誤04"
                    sql1 += " ,ERRCD05"
                    sql1 += " ,左辺05"
                    sql1 += " ,右辺05"
                    sql1 += " ,正誤05"
                    sql1 += " ,ERRCD06"
                    sql1 += " ,左辺06"
                    sql1 += " ,右辺06"
                    sql1 += " ,正誤06"
                    sql1 += " ,ERRCD07"
                    sql1 += " ,左辺07"
                    sql1 += " ,右辺07"
                    sql1 += " ,正誤07"
                    sql1 += " ,ERRCD08"
                    sql1 += " ,左辺08"
                    sql1 += " ,右辺08"
                    sql1 += " ,正誤08"
                    sql1 += ")"
                    sql1 += " values("
                    sql1 += " '" + myReader("tb1_NENDO") + "'"
                    sql1 += ",Null"
                    sql1 += "," + myReader("tb1_TCD").ToString
                    sql1 += "," + myReader("tb1_HCD").ToString
                    sql1 += ",30"
                    sql1 += ",'組合特定(別添２)'"
                    ' The code is written only when the 運用環境 value is 1. The comparison and the
                    ' mark are produced either way.
                    sql1 += "," + If(H0005_rh = 1, "'EHB2001'", "''")
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0004") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0005) + "'"
                    sql1 += "," + If(myReader("tb1_H0004") + 0 = H0005, "'○'", "'×'")
                    sql1 += "," + If(H0005_rh = 1, "'EHB2002'", "''")
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0014") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0015_rh) + "'"   'note:add 2015.11.19 H0005_rh  2015.11.26
                    sql1 += "," + If(myReader("tb1_H0014") + 0 = H0015_rh, "'○'", "'×'")          'note:add 2015.11.19 H0005_rh 2015.11.26
                    ' Slots 03 and 04 get empty strings for code, sides and mark. After HJERR作
                    ' copies them they become HJERR rows with ERRCD '', which ERRCD削 deletes.
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += ",''"
                    sql1 += "," + If(H0005_rh = 1, "'EHB2005'", "''")
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0294") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0295) + "'"
                    sql1 += "," + If(myReader("tb1_H0294") + 0 = H0295, "'○'", "'×'")
                    ' Slots 6 to 8 always carry their codes, whatever the 運用環境 value is.
                    sql1 += ",'EHB2006'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0061") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0063) + "'"
                    sql1 += "," + If(myReader("tb1_H0061") + 0 = H0063, "'○'", "'×'")
                    sql1 += ",'EHB2007'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0071") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0065) + "'"
                    sql1 += "," + If(myReader("tb1_H0071") + 0 = H0065, "'○'", "'×'")
                    sql1 += ",'EHB2008'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_H0091") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0073) + "'"
                    sql1 += "," + If(myReader("tb1_H0091") + 0 = H0073, "'○'", "'×'")
                    sql1 += ");"

                    'HJERRW
                    dbj.ExecuteSql(sql1)

                Loop
            End If
            ' Returns True also when no insurer matched and nothing was inserted.
            HT02CHK4 = True
        Catch ex As Exception
            Throw New Exception("HT02CHK4 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' 特定健診未受診者・健診負担状況 – JT02
    ''' </summary>
    ''' <param name="g選択">選択(0:保険者単位で検証  1:都道府県単位で検証)</param>
    ''' <returns></returns>
    Public Function JT02CHK3(ByVal g選択 As Integer) As Boolean
        ' Checks JISKT02 counts for each selected insurer in six slots of one HJERRW row. Slots 1
        ' to 3 compare against JISKT22 of the same NENDO. Slots 4 to 6 compare against HENKT01 on
        ' February 1 of the following year. The 運用環境 value decides whether slots 4 to 6 carry
        ' their codes or ''.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        JT02CHK3 = False
        'MT01
        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0294 as tb1_J0294"
        sql += " from JISKT02 as tb1"
        ' Same g選択 rule as the other CHK methods: 0 keeps one insurer, 1 keeps the SEL = 1
        ' insurers of the TCD, and any other value keeps none.
        sql += "  where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((" & g選択 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") or (" & g選択 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try
            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then
                '名寄せしていない
                Do Until myReader.Read <> True
                    ' Same SYSTEM read as in HT02CHK4, repeated for every row.
                    Dim H0005_rh As Decimal = Refer2("運用環境", "SYSTEM") 'go2015.11.16 1
                    ' 'J0013+J0023' contains '+', so Refer2 aliases it as item and the database
                    ' returns the sum, for example 30 + 12 = 42.
                    Dim H0063 As Decimal = Refer2("JISKT22", "J0013+J0023", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0063)
                    Dim H0065 As Decimal = Refer2("JISKT22", "J0053", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0065)
                    Dim H0073 As Decimal = Refer2("JISKT22", "J0073", "NENDO = '" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0073)
                    ' Adds one year to NENDO with DateAdd and takes the first four characters of
                    ' the result's string form, so the key depends on that form starting with the
                    ' year. If it does, NENDO 2020-04-01 becomes 2021-04-01 and the key is TUKI =
                    ' '2021/02/01'.
                    Dim H0005 As Decimal = Refer2("HENKT01", "H0004", "TUKI = '" & DateAdd("yyyy", +1, myReader("tb1_NENDO")).ToString.Substring(0, 4) & "/02/01' And TCD = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0005)
                    Dim H0015_rh As Decimal = Refer2("HENKT01", "H0014", "TUKI = '" & DateAdd("yyyy", +1, myReader("tb1_NENDO")).ToString.Substring(0, 4) & "/02/01' And TCD = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0015_rh)
                    Dim H0295 As Decimal = Refer2("HENKT01", "H0294", "TUKI = '" & DateAdd("yyyy", +1, myReader("tb1_NENDO")).ToString.Substring(0, 4) & "/02/01' And TCD = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD")) + 0
                    String.Format("{0:###,###,###,##0}", H0295)

                    sql1 = "insert into HJERRW("
                    sql1 += "  NENDO"
                    sql1 += " ,TUKI"
                    sql1 += " ,TCD"
                    sql1 += " ,HCD"
                    sql1 += " ,KBN"
                    sql1 += " ,様式"
                    sql1 += " ,ERRCD01"
                    sql1 += " ,左辺01"
                    sql1 += " ,右辺01"
                    sql1 += " ,正誤01"
                    sql1 += " ,ERRCD02"
                    sql1 += " ,左辺02"
                    sql1 += " ,右辺02"
                    sql1 += " ,正誤02"
                    sql1 += " ,ERRCD03"
                    sql1 += " ,左辺03"
                    sql1 += " ,右辺03"
                    sql1 += " ,正誤03"
                    sql1 += " ,ERRCD04"
                    sql1 += " ,左辺04"
                    sql1 += " ,右辺04"
                    sql1 += " ,正誤04"
                    sql1 += " ,ERRCD05"
                    sql1 += " ,左辺05"
                    sql1 += " ,右辺05"
                    sql1 += " ,正誤05"
                    sql1 += " ,ERRCD06"
                    sql1 += " ,左辺06"
                    sql1 += " ,右辺06"
                    sql1 += " ,正誤06"
                    sql1 += ")"
                    sql1 += " values("
                    sql1 += " '" + myReader("tb1_NENDO") + "'"
                    sql1 += ",Null"
                    sql1 += "," + myReader("tb1_TCD").ToString
                    sql1 += "," + myReader("tb1_HCD").ToString
                    sql1 += ",30"
                    sql1 += ",'組合特定(別添２)'"
                    ' Slots 1 to 3 always carry EJB2001 to EJB2003. Each compares a JISKT02 count
                    ' with a JISKT22 value for the same NENDO, TCD and HCD.
                    sql1 += ",'EJB2001'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0061") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0063) + "'"
                    sql1 += "," + If(myReader("tb1_J0061") + 0 = H0063, "'○'", "'×'")
                    sql1 += ",'EJB2002'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0071") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0065) + "'"
                    sql1 += "," + If(myReader("tb1_J0071") + 0 = H0065, "'○'", "'×'")
                    sql1 += ",'EJB2003'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0091") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0073) + "'"
                    sql1 += "," + If(myReader("tb1_J0091") + 0 = H0073, "'○'", "'×'")
                    ' Slots 4, 5 and 6 get their codes only when the 運用環境 value is 1. The sixth
                    ' slot's code is EJB2008.
                    sql1 += "," + If(H0005_rh = 1, "'EJB2004'", "''")
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0004") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0005) + "'"
                    sql1 += "," + If(myReader("tb1_J0004") + 0 = H0005, "'○'", "'×'")
                    sql1 += "," + If(H0005_rh = 1, "'EJB2005'", "''")
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0014") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0015_rh) + "'"    'note:add 2015.11.19 2015.11.26
                    sql1 += "," + If(myReader("tb1_J0014") + 0 = H0015_rh, "'○'", "'×'")          'note:add 2015.11.19 2015.11.26
                    sql1 += "," + If(H0005_rh = 1, "'EJB2008'", "''")
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0294") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", H0295) + "'"
                    sql1 += "," + If(myReader("tb1_J0294") + 0 = H0295, "'○'", "'×'")
                    sql1 += ");"

                    'HJERRW
                    dbj.ExecuteSql(sql1)
                Loop
            End If
            ' An empty selection still returns True after inserting nothing.
            JT02CHK3 = True
        Catch ex As Exception
            Throw New Exception("JT02CHK3 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' 特定保健指導実施者【③前期分】（当該年度９月末までにおける終了者）（令和２年度 事業実績の項目）
    ''' </summary>
    ''' <param name="g選択">選択(0:保険者単位で検証  1:都道府県単位で検証)</param>
    ''' <returns></returns>
    Public Function JT22CHK41(ByVal g選択 As Integer) As Boolean
        ' Checks the five joined tables JISKT22 and JISKT222 to JISKT225 and stores 35
        ' comparisons, EJB2201 to EJB2235, in one HJERRW row per selected insurer. Checks come in
        ' groups of five. The third check of each group (EJB2203, 2208, up to 2233) passes when
        ' the left value is at least the right one, and the rest need equality.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        JT22CHK41 = False
        'MT01

        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0251 as tb1_J0251"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0253 as tb1_J0253"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0304 as tb1_J0304"
        sql += ",tb1.J0301 as tb1_J0301"
        sql += ",tb1.J0231 as tb1_J0231"
        sql += ",tb1.J0302 as tb1_J0302"
        sql += ",tb1.J0233 as tb1_J0233"
        sql += ",tb2.J0311 as tb2_J0311"
        sql += ",tb2.J0831 as tb2_J0831"
        sql += ",tb2.J0312 as tb2_J0312"
        sql += ",tb2.J0833 as tb2_J0833"
        sql += ",tb2.J0314 as tb2_J0314"
        sql += ",tb2.J0324 as tb2_J0324"
        sql += ",tb2.J0321 as tb2_J0321"
        sql += ",tb2.J0811 as tb2_J0811"
        sql += ",tb2.J0322 as tb2_J0322"
        sql += ",tb2.J0813 as tb2_J0813"
        sql += ",tb2.J3001 as tb2_J3001"
        sql += ",tb2.J3161 as tb2_J3161"
        sql += ",tb2.J3002 as tb2_J3002"
        sql += ",tb2.J3163 as tb2_J3163"
        sql += ",tb2.J3004 as tb2_J3004"
        sql += ",tb2.J3014 as tb2_J3014"
        sql += ",tb2.J3011 as tb2_J3011"
        sql += ",tb2.J3141 as tb2_J3141"
        sql += ",tb2.J3012 as tb2_J3012"
        sql += ",tb2.J3143 as tb2_J3143"
        sql += ",tb3.J0401 as tb3_J0401"
        sql += ",tb3.J0911 as tb3_J0911"
        sql += ",tb3.J0402 as tb3_J0402"
        sql += ",tb3.J0913 as tb3_J0913"
        sql += ",tb3.J0404 as tb3_J0404"
        sql += ",tb3.J0414 as tb3_J0414"
        sql += ",tb3.J0411 as tb3_J0411"
        sql += ",tb3.J0891 as tb3_J0891"
        sql += ",tb3.J0412 as tb3_J0412"
        sql += ",tb3.J0893 as tb3_J0893"
        sql += ",tb3.J1001 as tb3_J1001"
        sql += ",tb3.J1161 as tb3_J1161"
        sql += ",tb3.J1002 as tb3_J1002"
        sql += ",tb3.J1163 as tb3_J1163"
        sql += ",tb3.J1004 as tb3_J1004"
        sql += ",tb3.J1014 as tb3_J1014"
        sql += ",tb3.J1011 as tb3_J1011"
        sql += ",tb3.J1141 as tb3_J1141"
        sql += ",tb3.J1012 as tb3_J1012"
        sql += ",tb3.J1143 as tb3_J1143"
        sql += ",tb4.J0491 as tb4_J0491"
        sql += ",tb4.J0991 as tb4_J0991"
        sql += ",tb4.J0492 as tb4_J0492"
        sql += ",tb4.J0993 as tb4_J0993"
        sql += ",tb4.J0494 as tb4_J0494"
        sql += ",tb4.J0504 as tb4_J0504"
        sql += ",tb4.J0501 as tb4_J0501"
        sql += ",tb4.J0971 as tb4_J0971"
        sql += ",tb4.J0502 as tb4_J0502"
        sql += ",tb4.J0973 as tb4_J0973"
        sql += ",tb5.J2001 as tb5_J2001"
        sql += ",tb5.J2161 as tb5_J2161"
        sql += ",tb5.J2002 as tb5_J2002"
        sql += ",tb5.J2163 as tb5_J2163"
        sql += ",tb5.J2004 as tb5_J2004"
        sql += ",tb5.J2014 as tb5_J2014"
        sql += ",tb5.J2011 as tb5_J2011"
        sql += ",tb5.J2141 as tb5_J2141"
        sql += ",tb5.J2012 as tb5_J2012"
        sql += ",tb5.J2143 as tb5_J2143"
        sql += " from JISKT22 as tb1"    '特定保健指導実施者【③前期分】（当該年度９月末までにおける終了者）監査単位　と　様式單位
        ' Inner joins on NENDO, TCD and HCD: an insurer absent from any of the four joined tables
        ' produces no HJERRW row.
        sql += " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql += " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql += " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sql += " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' Same g選択 rule as HT022CHK2, followed by the join keys repeated as plain conditions.
        sql += "  where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((" & g選択 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") or (" & g選択 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1)) and tb1.NENDO = tb2.NENDO and tb1.NENDO = tb3.NENDO and tb1.NENDO = tb4.NENDO and tb1.NENDO = tb5.NENDO and tb1.TCD = tb2.TCD and tb1.TCD = tb3.TCD and tb1.TCD = tb4.TCD and tb1.TCD = tb5.TCD and tb1.HCD = tb2.HCD and tb1.HCD = tb3.HCD and tb1.HCD = tb4.HCD and tb1.HCD = tb5.HCD"
        '① 動機付け支援　様式5-1 レコードの[対象者数]と様式5-2レコードの[終了者数]　支援形態に関わらず、 > <
        Try

            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then

                Do Until myReader.Read <> True
                    sql1 = "insert into HJERRW("
                    sql1 += "  NENDO"
                    sql1 += " ,TUKI"
                    sql1 += " ,TCD"
                    sql1 += " ,HCD"
                    sql1 += " ,KBN"
                    sql1 += " ,様式"
                    sql1 += " ,ERRCD01"
                    sql1 += " ,左辺01"
                    sql1 += " ,右辺01"
                    sql1 += " ,正誤01"
                    sql1 += " ,ERRCD02"
                    sql1 += " ,左辺02"
                    sql1 += " ,右辺02"
                    sql1 += " ,正誤02"
                    sql1 += " ,ERRCD03"
                    sql1 += " ,左辺03"
                    sql1 += " ,右辺03"
                    sql1 += " ,正誤03"
                    sql1 += " ,ERRCD04"
                    sql1 += " ,左辺04"
                    sql1 += " ,右辺04"
                    sql1 += " ,正誤04"
                    sql1 += " ,ERRCD05"
                    sql1 += " ,左辺05"
                    sql1 += " ,右辺05"
                    sql1 += " ,正誤05"
                    sql1 += " ,ERRCD06"
                    sql1 += " ,左辺06"
                    sql1 += " ,右辺06"
                    sql1 += " ,正誤06"
                    sql1 += " ,ERRCD07"
                    sql1 += " ,左辺07"
                    sql1 += " ,右辺07"
                    sql1 += " ,正誤07"
                    sql1 += " ,ERRCD08"
                    sql1 += " ,左辺08"
                    sql1 += " ,右辺08"
                    sql1 += " ,正誤08"
                    sql1 += " ,ERRCD09"
                    sql1 += " ,左辺09"
                    sql1 += " ,右辺09"
                    sql1 += " ,正誤09"
                    sql1 += " ,ERRCD10"
                    sql1 += " ,左辺10"
                    sql1 += " ,右辺10"
                    sql1 += " ,正誤10"
                    sql1 += " ,ERRCD11"
                    sql1 += " ,左辺11"
                    sql1 += " ,右辺11"
                    sql1 += " ,正誤11"
                    sql1 += " ,ERRCD12"
                    sql1 += " ,左辺12"
                    sql1 += " ,右辺12"
                    sql1 += " ,正誤12"
                    sql1 += " ,ERRCD13"
                    sql1 += " ,左辺13"
                    sql1 += " ,右辺13"
                    sql1 += " ,正誤13"
                    sql1 += " ,ERRCD14"
                    sql1 += " ,左辺14"
                    sql1 += " ,右辺14"
                    sql1 += " ,正誤14"
                    sql1 += " ,ERRCD15"
                    sql1 += " ,左辺15"
                    sql1 += " ,右辺15"
                    sql1 += " ,正誤15"
                    sql1 += " ,ERRCD16"
                    sql1 += " ,左辺16"
                    sql1 += " ,右辺16"
                    sql1 += " ,正誤16"
                    sql1 += " ,ERRCD17"
                    sql1 += " ,左辺17"
                    sql1 += " ,右辺17"
                    sql1 += " ,正誤17"
                    sql1 += " ,ERRCD18"
                    sql1 += " ,左辺18"
                    sql1 += " ,右辺18"
                    sql1 += " ,正誤18"
                    sql1 += " ,ERRCD19"
                    sql1 += " ,左辺19"
                    sql1 += " ,右辺19"
                    sql1 += " ,正誤19"
                    sql1 += " ,ERRCD20"
                    sql1 += " ,左辺20"
                    sql1 += " ,右辺20"
                    sql1 += " ,正誤20"
                    sql1 += " ,ERRCD21"
                    sql1 += " ,左辺21"
                    sql1 += " ,右辺21"
                    sql1 += " ,正誤21"
                    sql1 += " ,ERRCD22"
                    sql1 += " ,左辺22"
                    sql1 += " ,右辺22"
                    sql1 += " ,正誤22"
                    sql1 += " ,ERRCD23"
                    sql1 += " ,左辺23"
                    sql1 += " ,右辺23"
                    sql1 += " ,正誤23"
                    sql1 += " ,ERRCD24"
                    sql1 += " ,左辺24"
                    sql1 += " ,右辺24"
                    sql1 += " ,正誤24"
                    sql1 += " ,ERRCD25"
                    sql1 += " ,左辺25"
                    sql1 += " ,右辺25"
                    sql1 += " ,正誤25"
                    sql1 += " ,ERRCD26"
                    sql1 += " ,左辺26"
                    sql1 += " ,右辺26"
                    sql1 += " ,正誤26"
                    sql1 += " ,ERRCD27"
                    sql1 += " ,左辺27"
                    sql1 += " ,右辺27"
                    sql1 += " ,正誤27"
                    sql1 += " ,ERRCD28"
                    sql1 += " ,左辺28"
                    sql1 += " ,右辺28"
                    sql1 += " ,正誤28"
                    sql1 += " ,ERRCD29"
                    sql1 += " ,左辺29"
                    sql1 += " ,右辺29"
                    sql1 += " ,正誤29"
                    sql1 += " ,ERRCD30"
                    sql1 += " ,左辺30"
                    sql1 += " ,右辺30"
                    sql1 += " ,正誤30"
                    sql1 += " ,ERRCD31"
                    sql1 += " ,左辺31"
                    sql1 += " ,右辺31"
                    sql1 += " ,正誤31"
                    sql1 += " ,ERRCD32"
                    sql1 += " ,左辺32"
                    sql1 += " ,右辺32"
                    sql1 += " ,正誤32"
                    sql1 += " ,ERRCD33"
                    sql1 += " ,左辺33"
                    sql1 += " ,右辺33"
                    sql1 += " ,正誤33"
                    sql1 += " ,ERRCD34"
                    sql1 += " ,左辺34"
                    sql1 += " ,右辺34"
                    sql1 += " ,正誤34"
                    sql1 += " ,ERRCD35"
                    sql1 += " ,左辺35"
                    sql1 += " ,右辺35"
                    sql1 += " ,正誤35"
                    sql1 += ")"
                    sql1 += " values("
                    sql1 += " '" + myReader("tb1_NENDO") + "'"
                    sql1 += ",Null"
                    sql1 += "," + myReader("tb1_TCD").ToString
                    sql1 += "," + myReader("tb1_HCD").ToString
                    sql1 += ",31"
                    sql1 += ",'組合特定(別添2-2(1))'"
                    ' Slots 01 to 35 follow the column list above. In each pair the first-named
                    ' column is the left side, and the mark compares left with right.
                    sql1 += ",'EJB2201'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0011") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0251") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0011") + 0 = myReader("tb1_J0251") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2202'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0012") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0253") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0012") + 0 = myReader("tb1_J0253") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2203'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0014") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0304") + 0) + "'"
                    ' The third check of the first group, and of every later group, uses
                    ' greater-or-equal. For example, 50 against 48 gives '○'.
                    sql1 += "," + If(myReader("tb1_J0014") + 0 >= myReader("tb1_J0304") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2204'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0301") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0231") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0301") + 0 = myReader("tb1_J0231") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2205'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0302") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0233") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0302") + 0 = myReader("tb1_J0233") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2206'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0311") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0831") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0311") + 0 = myReader("tb2_J0831") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2207'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0312") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0833") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0312") + 0 = myReader("tb2_J0833") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2208'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0314") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0324") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0314") + 0 >= myReader("tb2_J0324") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2209'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0321") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0811") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0321") + 0 = myReader("tb2_J0811") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2210'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0322") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0813") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0322") + 0 = myReader("tb2_J0813") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2211'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0401") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0911") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0401") + 0 = myReader("tb3_J0911") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2212'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0402") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0913") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0402") + 0 = myReader("tb3_J0913") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2213'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0404") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0414") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0404") + 0 >= myReader("tb3_J0414") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2214'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0411") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0891") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0411") + 0 = myReader("tb3_J0891") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2215'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0412") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0893") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0412") + 0 = myReader("tb3_J0893") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2216'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0491") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0991") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0491") + 0 = myReader("tb4_J0991") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2217'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0492") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0993") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0492") + 0 = myReader("tb4_J0993") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2218'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0494") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0504") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0494") + 0 >= myReader("tb4_J0504") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2219'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0501") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0971") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0501") + 0 = myReader("tb4_J0971") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2220'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0502") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0973") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0502") + 0 = myReader("tb4_J0973") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2221'"
                    ' The fifth group reads tb3's J1xxx columns. Groups six and seven then read
                    ' tb5 and tb2's J3xxx columns, which is not the order in which the tables are
                    ' joined.
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1001") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1161") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1001") + 0 = myReader("tb3_J1161") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2222'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1002") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1163") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1002") + 0 = myReader("tb3_J1163") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2223'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1004") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1014") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1004") + 0 >= myReader("tb3_J1014") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2224'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1011") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1141") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1011") + 0 = myReader("tb3_J1141") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2225'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1012") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1143") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1012") + 0 = myReader("tb3_J1143") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2226'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2001") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2161") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2001") + 0 = myReader("tb5_J2161") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2227'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2002") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2163") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2002") + 0 = myReader("tb5_J2163") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2228'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2004") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2014") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2004") + 0 >= myReader("tb5_J2014") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2229'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2011") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2141") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2011") + 0 = myReader("tb5_J2141") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2230'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2012") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2143") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2012") + 0 = myReader("tb5_J2143") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2231'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3001") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3161") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3001") + 0 = myReader("tb2_J3161") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2232'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3002") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3163") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3002") + 0 = myReader("tb2_J3163") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2233'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3004") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3014") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3004") + 0 >= myReader("tb2_J3014") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2234'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3011") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3141") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3011") + 0 = myReader("tb2_J3141") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2235'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3012") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3143") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3012") + 0 = myReader("tb2_J3143") + 0, "'○'", "'×'")
                    sql1 += ");"

                    'HJERRW
                    dbj.ExecuteSql(sql1)
                Loop
            End If
            ' True once every row has been inserted, or when nothing matched.
            JT22CHK41 = True
        Catch ex As Exception
            Throw New Exception("JT22CHK41 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' 特定保健指導対象者数（動機付け支援と積極的支援に分けて表示）（令和２年度 事業実績の項目）
    ''' </summary>
    ''' <param name="g選択">選択(0:保険者単位で検証  1:都道府県単位で検証)</param>
    ''' <returns></returns>
    Public Function JT22CHK43(ByVal g選択 As Integer) As Boolean
        ' Runs the same five-table join as JT22CHK41 but writes 28 equality checks, EJB2251 to
        ' EJB2278. Each pair is one of JT22CHK41's equality pairs with left and right swapped, so
        ' the marks agree while the displayed sides are reversed. The greater-or-equal pairs of
        ' JT22CHK41 do not appear here.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        JT22CHK43 = False
        'MT01

        sql = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0251 as tb1_J0251"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0253 as tb1_J0253"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0231 as tb1_J0231"
        sql += ",tb1.J0301 as tb1_J0301"
        sql += ",tb1.J0233 as tb1_J0233"
        sql += ",tb1.J0302 as tb1_J0302"
        sql += ",tb2.J0831 as tb2_J0831"
        sql += ",tb2.J0311 as tb2_J0311"
        sql += ",tb2.J0833 as tb2_J0833"
        sql += ",tb2.J0312 as tb2_J0312"
        sql += ",tb2.J0811 as tb2_J0811"
        sql += ",tb2.J0321 as tb2_J0321"
        sql += ",tb2.J0813 as tb2_J0813"
        sql += ",tb2.J0322 as tb2_J0322"
        sql += ",tb2.J3161 as tb2_J3161"
        sql += ",tb2.J3001 as tb2_J3001"
        sql += ",tb2.J3163 as tb2_J3163"
        sql += ",tb2.J3002 as tb2_J3002"
        sql += ",tb2.J3141 as tb2_J3141"
        sql += ",tb2.J3011 as tb2_J3011"
        sql += ",tb2.J3143 as tb2_J3143"
        sql += ",tb2.J3012 as tb2_J3012"
        sql += ",tb3.J0911 as tb3_J0911"
        sql += ",tb3.J0401 as tb3_J0401"
        sql += ",tb3.J0913 as tb3_J0913"
        sql += ",tb3.J0402 as tb3_J0402"
        sql += ",tb3.J0891 as tb3_J0891"
        sql += ",tb3.J0411 as tb3_J0411"
        sql += ",tb3.J0893 as tb3_J0893"
        sql += ",tb3.J0412 as tb3_J0412"
        sql += ",tb3.J1161 as tb3_J1161"
        sql += ",tb3.J1001 as tb3_J1001"
        sql += ",tb3.J1163 as tb3_J1163"
        sql += ",tb3.J1002 as tb3_J1002"
        sql += ",tb3.J1141 as tb3_J1141"
        sql += ",tb3.J1011 as tb3_J1011"
        sql += ",tb3.J1143 as tb3_J1143"
        sql += ",tb3.J1012 as tb3_J1012"
        sql += ",tb4.J0991 as tb4_J0991"
        sql += ",tb4.J0491 as tb4_J0491"
        sql += ",tb4.J0993 as tb4_J0993"
        sql += ",tb4.J0492 as tb4_J0492"
        sql += ",tb4.J0971 as tb4_J0971"
        sql += ",tb4.J0501 as tb4_J0501"
        sql += ",tb4.J0973 as tb4_J0973"
        sql += ",tb4.J0502 as tb4_J0502"
        sql += ",tb5.J2161 as tb5_J2161"
        sql += ",tb5.J2001 as tb5_J2001"
        sql += ",tb5.J2163 as tb5_J2163"
        sql += ",tb5.J2002 as tb5_J2002"
        sql += ",tb5.J2141 as tb5_J2141"
        sql += ",tb5.J2011 as tb5_J2011"
        sql += ",tb5.J2143 as tb5_J2143"
        sql += ",tb5.J2012 as tb5_J2012"
        sql += " from JISKT22 as tb1"    '特定保健指導実施者【③前期分】（当該年度９月末までにおける終了者）監査単位　と　様式單位
        sql += " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql += " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql += " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        sql += " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        ' Same g選択 rule and repeated join keys as in JT22CHK41.
        sql += "  where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((" & g選択 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") or (" & g選択 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1)) and tb1.NENDO = tb2.NENDO and tb1.NENDO = tb3.NENDO and tb1.NENDO = tb4.NENDO and tb1.NENDO = tb5.NENDO and tb1.TCD = tb2.TCD and tb1.TCD = tb3.TCD and tb1.TCD = tb4.TCD and tb1.TCD = tb5.TCD and tb1.HCD = tb2.HCD and tb1.HCD = tb3.HCD and tb1.HCD = tb4.HCD and tb1.HCD = tb5.HCD"
        '①  当該年度の特定保健指導対象者数として実施者の対象者数を記載するため、下枠外・様式5-1の[算定結果]の数と同じとなっているか、確認してください。
        Try

            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then

                Do Until myReader.Read <> True
                    sql1 = "insert into HJERRW("
                    sql1 += "  NENDO"
                    sql1 += " ,TUKI"
                    sql1 += " ,TCD"
                    sql1 += " ,HCD"
                    sql1 += " ,KBN"
                    sql1 += " ,様式"
                    sql1 += " ,ERRCD01"
                    sql1 += " ,左辺01"
                    sql1 += " ,右辺01"
                    sql1 += " ,正誤01"
                    sql1 += " ,ERRCD02"
                    sql1 += " ,左辺02"
                    sql1 += " ,右辺02"
                    sql1 += " ,正誤02"
                    sql1 += " ,ERRCD03"
                    sql1 += " ,左辺03"
                    sql1 += " ,右辺03"
                    sql1 += " ,正誤03"
                    sql1 += " ,ERRCD04"
                    sql1 += " ,左辺04"
                    sql1 += " ,右辺04"
                    sql1 += " ,正誤04"
                    sql1 += " ,ERRCD05"
                    sql1 += " ,左辺05"
                    sql1 += " ,右辺05"
                    sql1 += " ,正誤05"
                    sql1 += " ,ERRCD06"
                    sql1 += " ,左辺06"
                    sql1 += " ,右辺06"
                    sql1 += " ,正誤06"
                    sql1 += " ,ERRCD07"
                    sql1 += " ,左辺07"
                    sql1 += " ,右辺07"
                    sql1 += " ,正誤07"
                    sql1 += " ,ERRCD08"
                    sql1 += " ,左辺08"
                    sql1 += " ,右辺08"
                    sql1 += " ,正誤08"
                    sql1 += " ,ERRCD09"
                    sql1 += " ,左辺09"
                    sql1 += " ,右辺09"
                    sql1 += " ,正誤09"
                    sql1 += " ,ERRCD10"
                    sql1 += " ,左辺10"
                    sql1 += " ,右辺10"
                    sql1 += " ,正誤10"
                    sql1 += " ,ERRCD11"
                    sql1 += " ,左辺11"
                    sql1 += " ,右辺11"
                    sql1 += " ,正誤11"
                    sql1 += " ,ERRCD12"
                    sql1 += " ,左辺12"
                    sql1 += " ,右辺12"
                    sql1 += " ,正誤12"
                    sql1 += " ,ERRCD13"
                    sql1 += " ,左辺13"
                    sql1 += " ,右辺13"
                    sql1 += " ,正誤13"
                    sql1 += " ,ERRCD14"
                    sql1 += " ,左辺14"
                    sql1 += " ,右辺14"
                    sql1 += " ,正誤14"
                    sql1 += " ,ERRCD15"
                    sql1 += " ,左辺15"
                    sql1 += " ,右辺15"
                    sql1 += " ,正誤15"
                    sql1 += " ,ERRCD16"
                    sql1 += " ,左辺16"
                    sql1 += " ,右辺16"
                    sql1 += " ,正誤16"
                    sql1 += " ,ERRCD17"
                    sql1 += " ,左辺17"
                    sql1 += " ,右辺17"
                    sql1 += " ,正誤17"
                    sql1 += " ,ERRCD18"
                    sql1 += " ,左辺18"
                    sql1 += " ,右辺18"
                    sql1 += " ,正誤18"
                    sql1 += " ,ERRCD19"
                    sql1 += " ,左辺19"
                    sql1 += " ,右辺19"
                    sql1 += " ,正誤19"
                    sql1 += " ,ERRCD20"
                    sql1 += " ,左辺20"
                    sql1 += " ,右辺20"
                    sql1 += " ,正誤20"
                    sql1 += " ,ERRCD21"
                    sql1 += " ,左辺21"
                    sql1 += " ,右辺21"
                    sql1 += " ,正誤21"
                    sql1 += " ,ERRCD22"
                    sql1 += " ,左辺22"
                    sql1 += " ,右辺22"
                    sql1 += " ,正誤22"
                    sql1 += " ,ERRCD23"
                    sql1 += " ,左辺23"
                    sql1 += " ,右辺23"
                    sql1 += " ,正誤23"
                    sql1 += " ,ERRCD24"
                    sql1 += " ,左辺24"
                    sql1 += " ,右辺24"
                    sql1 += " ,正誤24"
                    sql1 += " ,ERRCD25"
                    sql1 += " ,左辺25"
                    sql1 += " ,右辺25"
                    sql1 += " ,正誤25"
                    sql1 += " ,ERRCD26"
                    sql1 += " ,左辺26"
                    sql1 += " ,右辺26"
                    sql1 += " ,正誤26"
                    sql1 += " ,ERRCD27"
                    sql1 += " ,左辺27"
                    sql1 += " ,右辺27"
                    sql1 += " ,正誤27"
                    sql1 += " ,ERRCD28"
                    sql1 += " ,左辺28"
                    sql1 += " ,右辺28"
                    sql1 += " ,正誤28"
                    sql1 += ")"
                    sql1 += " values("
                    sql1 += " '" + myReader("tb1_NENDO") + "'"
                    sql1 += ",Null"
                    sql1 += "," + myReader("tb1_TCD").ToString
                    sql1 += "," + myReader("tb1_HCD").ToString
                    sql1 += ",32"
                    sql1 += ",'組合特定(別添2-2(3))'"
                    ' Left side first: J0251 against J0011, the reverse of EJB2201 in JT22CHK41.
                    sql1 += ",'EJB2251'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0251") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0011") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0251") + 0 = myReader("tb1_J0011") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2252'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0253") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0012") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0253") + 0 = myReader("tb1_J0012") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2253'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0231") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0301") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0231") + 0 = myReader("tb1_J0301") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2254'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0233") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb1_J0302") + 0) + "'"
                    sql1 += "," + If(myReader("tb1_J0233") + 0 = myReader("tb1_J0302") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2255'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0831") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0311") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0831") + 0 = myReader("tb2_J0311") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2256'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0833") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0312") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0833") + 0 = myReader("tb2_J0312") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2257'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0811") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0321") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0811") + 0 = myReader("tb2_J0321") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2258'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0813") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J0322") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J0813") + 0 = myReader("tb2_J0322") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2259'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0911") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0401") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0911") + 0 = myReader("tb3_J0401") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2260'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0913") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0402") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0913") + 0 = myReader("tb3_J0402") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2261'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0891") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0411") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0891") + 0 = myReader("tb3_J0411") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2262'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0893") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J0412") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J0893") + 0 = myReader("tb3_J0412") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2263'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0991") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0491") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0991") + 0 = myReader("tb4_J0491") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2264'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0993") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0492") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0993") + 0 = myReader("tb4_J0492") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2265'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0971") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0501") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0971") + 0 = myReader("tb4_J0501") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2266'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0973") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb4_J0502") + 0) + "'"
                    sql1 += "," + If(myReader("tb4_J0973") + 0 = myReader("tb4_J0502") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2267'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1161") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1001") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1161") + 0 = myReader("tb3_J1001") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2268'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1163") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1002") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1163") + 0 = myReader("tb3_J1002") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2269'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1141") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1011") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1141") + 0 = myReader("tb3_J1011") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2270'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1143") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb3_J1012") + 0) + "'"
                    sql1 += "," + If(myReader("tb3_J1143") + 0 = myReader("tb3_J1012") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2271'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2161") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2001") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2161") + 0 = myReader("tb5_J2001") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2272'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2163") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2002") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2163") + 0 = myReader("tb5_J2002") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2273'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2141") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2011") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2141") + 0 = myReader("tb5_J2011") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2274'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2143") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb5_J2012") + 0) + "'"
                    sql1 += "," + If(myReader("tb5_J2143") + 0 = myReader("tb5_J2012") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2275'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3161") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3001") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3161") + 0 = myReader("tb2_J3001") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2276'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3163") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3002") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3163") + 0 = myReader("tb2_J3002") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2277'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3141") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3011") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3141") + 0 = myReader("tb2_J3011") + 0, "'○'", "'×'")
                    sql1 += ",'EJB2278'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3143") + 0) + "'"
                    sql1 += ",'" + String.Format("{0:###,###,###,##0}", myReader("tb2_J3012") + 0) + "'"
                    sql1 += "," + If(myReader("tb2_J3143") + 0 = myReader("tb2_J3012") + 0, "'○'", "'×'")
                    sql1 += ");"

                    'HJERRW
                    dbj.ExecuteSql(sql1)

                Loop
            End If
            ' Returns True after all inserts, or when the join matched nothing.
            JT22CHK43 = True
        Catch ex As Exception
            Throw New Exception("JT22CHK43 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' テーブルから参照します.
    ''' </summary>
    ''' <param name="pTable">参照するテーブル名</param>
    ''' <param name="pItem">参照する列名</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String
        ' Returns one value as text from the first row of SELECT pItem FROM pTable, with WHERE
        ' pCond when given. A null value or no row becomes '0' for a numeric item and ''
        ' otherwise. Numeric means an arithmetic expression, or a column whose schema type name
        ' contains none of 'char', 'date' or 'time'. A column the schema lookup does not find
        ' counts as text.
        Refer = ""
        Dim wsflg As Boolean = False '加算 フラグ
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim tSchm As New DataTable
        Dim str数値 As String
        Dim flg数値変換 As Boolean = False
        ' Any '+', '-', '*' or '/' marks pItem as an expression. It is aliased 'item' so GetValue
        ' can find it, the schema lookup is skipped and the result is treated as numeric. A column
        ' name containing a hyphen takes this path too. For example, 'A+B' becomes 'SELECT A+B as
        ' item FROM ...'.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            wsflg = True
            flg数値変換 = True
            pItem = pItem + " as item"
        End If
        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql + " Where " & pCond
        End If
        sql = sql & ";"

        Try
            ' The schema lookup runs only for a plain column name, since an expression has no
            ' schema entry.
            If wsflg = False Then
                'スキーマ情報の取得
                tSchm = dbj.GetSchema(pTable.ToLower)

                ' Walks the ODBC column schema of the lowercased table name and stops at the first
                ' COLUMN_NAME equal to the lowercased pItem.
                For i As Integer = 0 To tSchm.Rows.Count - 1
                    'スキーマの中からカラム名が一致する行を検索する
                    If tSchm.Rows(i)("COLUMN_NAME").ToString = pItem.ToLower Then
                        '見つかった場合、型を保存してループを抜ける
                        str数値 = tSchm.Rows(i)("TYPE_NAME")
                        ' Substring tests on TYPE_NAME, ignoring case. Names such as 'VARCHAR',
                        ' 'nchar', 'DATE', 'datetime' or 'timestamp' count as text, and anything
                        ' else, such as 'integer' or 'numeric', counts as a number.
                        If str数値.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or str数値.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or str数値.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 Or str数値.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or str数値.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            '文字列系ならフラグを下ろしてループを抜ける
                            flg数値変換 = False
                        Else
                            '数値系ならフラグを立ててループを抜ける
                            flg数値変換 = True
                        End If
                        Exit For
                    End If
                Next
            End If

            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                ' Only the first row is read, even when pCond matches several. Which row comes
                ' first depends on the database, because no ORDER BY is added.
                myReader.Read()
                If wsflg Then
                    Refer = GetValue(myReader, "item", flg数値変換)
                Else
                    Refer = GetValue(myReader, pItem, flg数値変換)
                End If
            Else
                ' With no row, a numeric item gives '0' and a text item gives ''.
                If flg数値変換 Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If

            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        ' Decimal counterpart of Refer: returns the first column of the first row of the built
        ' SELECT, implicitly converted to Decimal, or 0 when no row matches. It reads by ordinal
        ' 0, so the ' as item' alias only serves the SQL, and pItem may be a column or an
        ' arithmetic expression.
        Refer2 = 0
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim dt As New DataTable
        Dim val As Integer = 0
        ' Same expression test as Refer. An expression such as 'H0013+H0023' becomes 'H0013+H0023
        ' as item'.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            pItem = pItem + " as item"
        End If
        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql + " Where " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                myReader.Read()
                ' The column value is converted implicitly to Decimal. An integer 42 and a numeric
                ' 42.00 both compare equal to 42 afterwards.
                Refer2 = myReader(0)
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    Public Function Refer3(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        ' Returns SUM(pItem) over the rows matching pCond as a Decimal. For example, values 3, 4
        ' and 5 give 12. SUM without GROUP BY always yields one row, so the HasRows test passes
        ' even when nothing matches. Unlike Refer and Refer2, it connects dbj itself and
        ' disconnects in Finally, so dbj must already hold a wrapper from Open.
        Refer3 = 0
        Dim myReader As OdbcDataReader = Nothing
        Dim f As New OdbcDbIf
        Dim sql As String = ""
        Dim dt As New DataTable
        Dim val As Integer = 0
        Dim blnConn As Boolean = False
        ' pItem is always wrapped, so 'H0004' becomes 'sum(H0004) as item'. The value is read by
        ' ordinal, not by the alias.
        pItem = "sum(" & pItem & ")" + " as item"
        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql + " Where " & pCond
        End If
        sql = sql & ";"

        Try
            ' Calls Connect on the existing dbj object. After this method ends, the Finally below
            ' has called Disconnect on that same object, which is the call Close makes.
            dbj.Connect()
            blnConn = True
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                myReader.Read()
                Refer3 = myReader(0)
            End If
        Catch ex As Exception
            Throw New Exception("Refer3 " & ex.Message, ex)

        Finally
            If Not myReader Is Nothing Then myReader.Dispose()
            ' Disconnect runs only if Connect succeeded, as tracked by blnConn, so a failed
            ' Connect is not followed by a Disconnect call.
            If blnConn Then dbj.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' データが存在しているか確認します.
    ''' </summary>
    ''' <param name="pKbn">1:存在している場合ＴＲＵＥ　0:存在していない場合TRUE</param>
    ''' <param name="pData">確認したいデータ</param>
    ''' <param name="pTable">確認したいテーブル名</param>
    ''' <param name="pItem">確認したいテーブルの列名</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        ' Runs SELECT pItem FROM pTable WHERE pItem = 'pData', plus AND pCond when given, and
        ' reports on row presence according to pKbn. With pKbn = 1 it returns True when a row
        ' exists. With any other pKbn it returns True when none exists. This overload quotes pData
        ' after passing it through SqlStr, so it suits text columns.
        Exist = False
        Dim myReader As OdbcDataReader
        Dim sql As String = ""

        ' With pItem 'CODE', pData "A'1" and pCond 'FLAG = 1', the text becomes SELECT CODE FROM T
        ' Where CODE = 'A''1' AND FLAG = 1;
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & "'" & SqlStr(pData) & "'"
        If pCond <> "" Then
            sql = sql + " AND " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                ' pKbn turns the question around: 1 asks whether a row exists, and every other
                ' value asks whether it is absent.
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Long overload: pData is written unquoted, so 42 gives '... Where HCD = 42'. Otherwise it
    ''' behaves like the string version.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim myReader As OdbcDataReader
        Dim sql As String = ""

        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            sql = sql + " AND " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Decimal overload: pData is concatenated unquoted through VB's Decimal-to-string conversion,
    ''' so a value such as 12.5 is written in the current culture's number format.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim myReader As OdbcDataReader
        Dim sql As String = ""

        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            sql = sql + " AND " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' 渡された日付を和暦に変換します.
    ''' </summary>
    ''' <param name="pDate">西暦の日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetWareki(ByVal pDate As String) As String
        ' Turns a date string into a GENGO label plus a year counted from that row's start. It
        ' finds the GENGO row whose SDATE to EDATE range contains pDate and returns GENGO, a space
        ' and the year offset. The range test compares text, so pDate must use the same format as
        ' SDATE and EDATE. No matching row returns ''.
        GetWareki = ""
        Dim wdate As String
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "SELECT * FROM GENGO Where SDATE <= " & "'" & SqlStr(pDate) & "'" & " AND EDATE >= " & "'" & SqlStr(pDate) & "'" & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                myReader.Read()
                Dim ngengo As String = myReader("GENGO")
                wdate = myReader("SDATE")
                wdate = wdate.Substring(0, 4)
                ' Year arithmetic uses the first four characters of each value. pDate '2020/05/01'
                ' with SDATE '2019/05/01' gives 2020 - 2019 + 1 = 2, so the first year of a range
                ' counts as 1. The Integer result is stored back into the String variable.
                wdate = Int32.Parse(pDate.Substring(0, 4)) - Int32.Parse(wdate) + 1
                GetWareki = ngengo & " " & wdate.ToString
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' 渡された日付を西暦に変換します.
    ''' </summary>
    ''' <param name="pDate">和暦の日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSeireki(ByVal pDate As String) As String
        ' Works in the other direction using GENGO2. It finds the row whose SDATE to EDATE range
        ' contains pDate as text, adds that row's ADDNEN to the number in pDate's first two
        ' characters and keeps the rest of pDate unchanged. No matching row returns ''.
        GetSeireki = ""
        Dim wdate As String
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "SELECT * FROM GENGO2 Where SDATE <= " & "'" & SqlStr(pDate) & "'" & " AND EDATE >= " & "'" & SqlStr(pDate) & "'" & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)
            If myReader.HasRows Then
                myReader.Read()
                wdate = myReader("ADDNEN")
                ' Example: pDate '02/05/01' with ADDNEN 2018 gives 2 + 2018 = 2020 and the result
                ' '2020/05/01'. If the first two characters are not digits, Parse throws, and the
                ' error is rethrown with the 'GetSeireki ' prefix.
                wdate = Int32.Parse(pDate.Substring(0, 2)) + Int32.Parse(wdate)
                GetSeireki = wdate.ToString & pDate.Substring(2)
            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Deletes the HJERR rows whose ERRCD is the empty string. These are what HJERR作 stores for
    ''' slots written without a code, such as HT02CHK4's slots 3 and 4 and the codes held back by
    ''' the 運用環境 value. A null ERRCD is not matched by = ''.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        ERRCD削 = False
        Dim sql As String
        sql = "  Delete From HJERR as tb1 "
        sql += " where tb1.ERRCD = '' "
        Try
            dbj.ExecuteSql(sql)
            ERRCD削 = True
        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Prepares a value for placement between single quotes in the SQL built here. Nothing and
    ''' DBNull become '', and every single quote is doubled, so a'b becomes a''b.
    ''' </summary>
    Private Function SqlStr(ByVal pValue As Object) As String
        If pValue Is Nothing OrElse IsDBNull(pValue) Then
            Return ""
        End If
        ' CStr converts numbers and dates by VB's rules before the quotes are doubled.
        Return CStr(pValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns column strName of the reader's current row as text, so the caller must have called
    ''' Read first. GetOrdinal throws when no column has that name.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String
        GetValue = ""
        Dim i As Integer = 0
        i = myReader.GetOrdinal(strName)
        ' A null maps to '0' when pNum is True and to '' otherwise. Other values use the value's
        ' ToString, so a decimal 12.50 gives '12.50' with the current culture's decimal separator.
        If myReader.IsDBNull(i) Then
            If pNum = True Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(i).ToString
        End If
    End Function

End Class
