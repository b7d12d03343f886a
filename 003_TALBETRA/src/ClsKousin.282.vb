' Fills the nine numbered slots of matching JISY07021 rows from the work table JISY07WK in three
' steps, each relying on the one before. J06021更ST ranks the work rows within each TCD/HCD pair
' and writes that rank into DIV. J06021更12 blanks every slot column, suffix 01 to 09, of the
' selected JISY07021 rows. J06021更13 then copies each work row ranked 9 or better into the slot
' columns whose suffix is its DIV. Because 更13 writes only the slots it has a work row for, a slot
' left from earlier data keeps its values unless 更12 has cleared it first. Each method builds its
' SQL as text, walks an OdbcDataReader, issues one UPDATE per row read, and returns True or
' rethrows.
Option Explicit On

Imports System.IO                             'File Stream
Imports System.Math                           'ルート使用の為
Imports System.Collections.Generic            'List(Of T)用
Imports TALBETRA.ClsComFunc.ExclusiveCtlClass
Imports TALBETRA.ClsComFunc.CalendarClass
Imports TALBETRA.ClsComFunc.FileDirClass
Imports TALBETRA.ClsComFunc.StringClass
Imports TALBETRA.ClsComFunc.SystemClass
Imports TALBETRA.ClsComFunc.UserInfClass
Imports TALBETRA.ClsComFunc.SqlClass
Imports TALBETRA.ClsComFunc.UtilClass
Imports TALBETRA.ClsComFunc.ChkDigitClass
Imports TALBETRA.ClsComFunc.NumericClass
Imports TALBETRA.ClsComDB
Imports TALBETRA.ClsComSub
Imports TALBETRA.ClsJyushinsyaData
Imports TALBETRA.ClsJyushinsyaData.ClsJyusinsyaClass

Partial Public Class ClsKousin

    ''' <summary>
    ''' Ranks every JISY07WK row within its TCD/HCD pair and stores the rank in DIV. 更13 later uses
    ''' that rank to pick the slot. No year or prefecture filter is applied, so the whole table is
    ''' renumbered.
    ''' </summary>
    Public Function J06021更ST() As Boolean

        Dim reader As Odbc.OdbcDataReader = Nothing

        J06021更ST = False
        Dim SQLstr As String
        Dim SQLstr2 As String
        ' count is the rank of the current row inside its group. max_TCD and max_HCD hold the TCD
        ' and HCD of the previous row, not a maximum.
        Dim count As Integer = 0
        Dim max_TCD As Integer = 0
        Dim max_HCD As Integer = 0

        ' Of these columns the loop reads only TCD, HCD and CHKKEY.
        SQLstr = "select "
        SQLstr += " tb1.NENDO as tb1_NENDO"
        SQLstr += ",tb1.TUKI as tb1_TUKI"
        SQLstr += ",tb1.TCD as tb1_TCD"
        SQLstr += ",tb1.HCD as tb1_HCD"
        SQLstr += ",tb1.DIV as tb1_DIV"
        SQLstr += ",tb1.CHKKEY as tb1_CHKKEY"
        SQLstr += ",tb1.J0001 as tb1_J0001"
        SQLstr += ",tb1.J0002 as tb1_J0002"
        SQLstr += ",tb1.J0003 as tb1_J0003"
        SQLstr += ",tb1.J0004 as tb1_J0004"
        SQLstr += ",tb1.J0040 as tb1_J0040"
        SQLstr += ",tb1.J0041 as tb1_J0041"
        SQLstr += ",tb1.J0042 as tb1_J0042"
        SQLstr += ",tb1.J0044 as tb1_J0044"
        SQLstr += ",tb1.J0045 as tb1_J0045"
        SQLstr += " from JISY07WK as tb1"

        ' The sort keeps each TCD/HCD pair contiguous, so one pass can count within it. Inside a
        ' pair the largest J0041 comes first, and ties are ordered by J0001. Example: a pair with
        ' J0041 values 50, 30, 30 gets DIV 1, 2, 3, and the two 30s are ordered by J0001.
        SQLstr += " order by tb1.TCD,tb1.HCD,tb1.J0041 desc,tb1.J0001;"

        Try

            reader = db.ExecuteSql2(SQLstr)

            ' An empty table changes nothing, and the function still returns True.
            If reader.HasRows = True Then

                Do While reader.Read()
                    ' A change in either key starts a new group. The 0/0 starting keys need no
                    ' special case: a first row keyed 0/0 takes the Else branch, and 0 + 1 still
                    ' gives rank 1.
                    If max_TCD <> reader("tb1_TCD") Or max_HCD <> reader("tb1_HCD") Then
                        max_TCD = reader("tb1_TCD")
                        max_HCD = reader("tb1_HCD")
                        count = 1
                    Else
                        count = count + 1
                    End If

                    SQLstr2 = "UPDATE JISY07WK SET "
                    SQLstr2 += " DIV =  " & count
                    'Where句
                    SQLstr2 += " where CHKKEY ='" & Replace(reader("tb1_CHKKEY") & "", "'", "''") & "';"
                    ' Rows are matched on CHKKEY, with single quotes doubled so the key stays one
                    ' SQL literal.
                    db.ExecuteSql(SQLstr2)

                Loop
            End If

            ' Exit Function inside Try still runs Finally, so the reader is disposed both here and
            ' when the Catch rethrows.
            J06021更ST = True
            Exit Function

        Catch ex As Exception
            ' A failure is never reported as False. The caller gets a new exception whose message
            ' starts with the method name and whose inner exception is the original.
            Throw New Exception("J06021更ST " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Resets the nine slots of the selected JISY07021 rows. Text columns J1001xx to J1004xx and
    ''' J1040xx become empty strings, and J1041xx, J1044xx and J1045xx become 0.
    ''' </summary>
    Public Function J06021更12(ByVal gikbn1 As Integer) As Boolean

        Dim reader As Odbc.OdbcDataReader = Nothing

        J06021更12 = False
        Dim SQLstr As String
        Dim SQLstr2 As String

        ' Of these columns the loop reads only PKSEQ and the five key columns.
        SQLstr = "select "
        SQLstr += " tb1.PKSEQ as tb1_PKSEQ"
        SQLstr += ",tb1.NENDO as tb1_NENDO"
        SQLstr += ",tb1.TUKI as tb1_TUKI"
        SQLstr += ",tb1.TCD as tb1_TCD"
        SQLstr += ",tb1.HCD as tb1_HCD"
        SQLstr += ",tb1.DIV as tb1_DIV"
        SQLstr += ",tb1.CHKKEY as tb1_CHKKEY"
        SQLstr += ",tb1.J100101 as tb1_J100101"
        SQLstr += ",tb1.J100102 as tb1_J100102"
        SQLstr += ",tb1.J100103 as tb1_J100103"
        SQLstr += ",tb1.J100104 as tb1_J100104"
        SQLstr += ",tb1.J100105 as tb1_J100105"
        SQLstr += ",tb1.J100106 as tb1_J100106"
        SQLstr += ",tb1.J100107 as tb1_J100107"
        SQLstr += ",tb1.J100108 as tb1_J100108"
        SQLstr += ",tb1.J100109 as tb1_J100109"

        SQLstr += ",tb1.J100201 as tb1_J100201"
        SQLstr += ",tb1.J100202 as tb1_J100202"
        SQLstr += ",tb1.J100203 as tb1_J100203"
        SQLstr += ",tb1.J100204 as tb1_J100204"
        SQLstr += ",tb1.J100205 as tb1_J100205"
        SQLstr += ",tb1.J100206 as tb1_J100206"
        SQLstr += ",tb1.J100207 as tb1_J100207"
        SQLstr += ",tb1.J100208 as tb1_J100208"
        SQLstr += ",tb1.J100209 as tb1_J100209"

        SQLstr += ",tb1.J100301 as tb1_J100301"
        SQLstr += ",tb1.J100302 as tb1_J100302"
        SQLstr += ",tb1.J100303 as tb1_J100303"
        SQLstr += ",tb1.J100304 as tb1_J100304"
        SQLstr += ",tb1.J100305 as tb1_J100305"
        SQLstr += ",tb1.J100306 as tb1_J100306"
        SQLstr += ",tb1.J100307 as tb1_J100307"
        SQLstr += ",tb1.J100308 as tb1_J100308"
        SQLstr += ",tb1.J100309 as tb1_J100309"

        SQLstr += ",tb1.J100401 as tb1_J100401"
        SQLstr += ",tb1.J100402 as tb1_J100402"
        SQLstr += ",tb1.J100403 as tb1_J100403"
        SQLstr += ",tb1.J100404 as tb1_J100404"
        SQLstr += ",tb1.J100405 as tb1_J100405"
        SQLstr += ",tb1.J100406 as tb1_J100406"
        SQLstr += ",tb1.J100407 as tb1_J100407"
        SQLstr += ",tb1.J100408 as tb1_J100408"
        SQLstr += ",tb1.J100409 as tb1_J100409"

        SQLstr += ",tb1.J104001 as tb1_J104001"
        SQLstr += ",tb1.J104002 as tb1_J104002"
        SQLstr += ",tb1.J104003 as tb1_J104003"
        SQLstr += ",tb1.J104004 as tb1_J104004"
        SQLstr += ",tb1.J104005 as tb1_J104005"
        SQLstr += ",tb1.J104006 as tb1_J104006"
        SQLstr += ",tb1.J104007 as tb1_J104007"
        SQLstr += ",tb1.J104008 as tb1_J104008"
        SQLstr += ",tb1.J104009 as tb1_J104009"

        SQLstr += ",tb1.J104101 as tb1_J104101"
        SQLstr += ",tb1.J104102 as tb1_J104102"
        SQLstr += ",tb1.J104103 as tb1_J104103"
        SQLstr += ",tb1.J104104 as tb1_J104104"
        SQLstr += ",tb1.J104105 as tb1_J104105"
        SQLstr += ",tb1.J104106 as tb1_J104106"
        SQLstr += ",tb1.J104107 as tb1_J104107"
        SQLstr += ",tb1.J104108 as tb1_J104108"
        SQLstr += ",tb1.J104109 as tb1_J104109"

        SQLstr += ",tb1.J104401 as tb1_J104401"
        SQLstr += ",tb1.J104402 as tb1_J104402"
        SQLstr += ",tb1.J104403 as tb1_J104403"
        SQLstr += ",tb1.J104404 as tb1_J104404"
        SQLstr += ",tb1.J104405 as tb1_J104405"
        SQLstr += ",tb1.J104406 as tb1_J104406"
        SQLstr += ",tb1.J104407 as tb1_J104407"
        SQLstr += ",tb1.J104408 as tb1_J104408"
        SQLstr += ",tb1.J104409 as tb1_J104409"

        SQLstr += ",tb1.J104501 as tb1_J104501"
        SQLstr += ",tb1.J104502 as tb1_J104502"
        SQLstr += ",tb1.J104503 as tb1_J104503"
        SQLstr += ",tb1.J104504 as tb1_J104504"
        SQLstr += ",tb1.J104505 as tb1_J104505"
        SQLstr += ",tb1.J104506 as tb1_J104506"
        SQLstr += ",tb1.J104507 as tb1_J104507"
        SQLstr += ",tb1.J104508 as tb1_J104508"
        SQLstr += ",tb1.J104509 as tb1_J104509"

        SQLstr += " from JISY07021 as tb1"

        ' gﾈﾝﾄﾞ is compared as quoted text, while TCD and HCD are pasted in as bare numbers.
        SQLstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLstr += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        'Ⅱ－１保険者（健保組合によっては該当データあり
        SQLstr += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is inserted as a literal, so each branch reduces to a constant test such as 0 =
        ' 0, and only the matching branch can keep rows. With 0, only the HCD equal to
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, any HCD qualifies whose 保険者マスタ row for the same TCD and
        ' HCD has SEL = 1. Any other value selects nothing.
        SQLstr += " and   " & gikbn1.ToString & " = 0)"
        ' When 保険者マスタ has no row for the pair, the subquery yields NULL, which never equals 1, so
        ' that HCD is left out.
        SQLstr += " or ( (select SEL from 保険者マスタ where "
        SQLstr += " TCD = tb1.TCD "
        SQLstr += " and  HCD = tb1.HCD) "
        SQLstr += " = 1 "
        SQLstr += " and   " & gikbn1.ToString & "= 1)) "
        ' Only rows with DIV 0 are reset; 00 is just the numeric literal 0.
        SQLstr += " and  tb1.DIV = 00 "

        Try

            reader = db.ExecuteSql2(SQLstr)

            If reader.HasRows = True Then

                '健保組合
                Do While reader.Read()

                    ' The key columns are written back with the values just read, so they stay as
                    ' they were; only the slot columns take new values.
                    SQLstr2 = "UPDATE JISY07021 SET "

                    'NENDO
                    SQLstr2 += " NENDO =  '" & reader("tb1_NENDO") & "'"
                    'TCD
                    SQLstr2 += ",TCD =  " & reader("tb1_TCD")
                    'HCD
                    SQLstr2 += ",HCD =  " & reader("tb1_HCD")
                    'DIV
                    SQLstr2 += ",DIV =  " & reader("tb1_DIV")
                    'CHKKEY 16
                    SQLstr2 += ",CHKKEY =  '" & Replace(reader("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' Slot text columns are cleared to empty strings, not NULL.
                    SQLstr2 += ",J100101 =  ''"
                    SQLstr2 += ",J100102 =  ''"
                    SQLstr2 += ",J100103 =  ''"
                    SQLstr2 += ",J100104 =  ''"
                    SQLstr2 += ",J100105 =  ''"
                    SQLstr2 += ",J100106 =  ''"
                    SQLstr2 += ",J100107 =  ''"
                    SQLstr2 += ",J100108 =  ''"
                    SQLstr2 += ",J100109 =  ''"

                    SQLstr2 += ",J100201 =  ''"
                    SQLstr2 += ",J100202 =  ''"
                    SQLstr2 += ",J100203 =  ''"
                    SQLstr2 += ",J100204 =  ''"
                    SQLstr2 += ",J100205 =  ''"
                    SQLstr2 += ",J100206 =  ''"
                    SQLstr2 += ",J100207 =  ''"
                    SQLstr2 += ",J100208 =  ''"
                    SQLstr2 += ",J100209 =  ''"

                    SQLstr2 += ",J100301 =  ''"
                    SQLstr2 += ",J100302 =  ''"
                    SQLstr2 += ",J100303 =  ''"
                    SQLstr2 += ",J100304 =  ''"
                    SQLstr2 += ",J100305 =  ''"
                    SQLstr2 += ",J100306 =  ''"
                    SQLstr2 += ",J100307 =  ''"
                    SQLstr2 += ",J100308 =  ''"
                    SQLstr2 += ",J100309 =  ''"

                    SQLstr2 += ",J100401 =  ''"
                    SQLstr2 += ",J100402 =  ''"
                    SQLstr2 += ",J100403 =  ''"
                    SQLstr2 += ",J100404 =  ''"
                    SQLstr2 += ",J100405 =  ''"
                    SQLstr2 += ",J100406 =  ''"
                    SQLstr2 += ",J100407 =  ''"
                    SQLstr2 += ",J100408 =  ''"
                    SQLstr2 += ",J100409 =  ''"

                    SQLstr2 += ",J104001 =  ''"
                    SQLstr2 += ",J104002 =  ''"
                    SQLstr2 += ",J104003 =  ''"
                    SQLstr2 += ",J104004 =  ''"
                    SQLstr2 += ",J104005 =  ''"
                    SQLstr2 += ",J104006 =  ''"
                    SQLstr2 += ",J104007 =  ''"
                    SQLstr2 += ",J104008 =  ''"
                    SQLstr2 += ",J104009 =  ''"

                    ' The count, rate and estimate columns are numeric, so they are reset to 0
                    ' instead of an empty string.
                    SQLstr2 += ",J104101 =  " & 0
                    SQLstr2 += ",J104102 =  " & 0
                    SQLstr2 += ",J104103 =  " & 0
                    SQLstr2 += ",J104104 =  " & 0
                    SQLstr2 += ",J104105 =  " & 0
                    SQLstr2 += ",J104106 =  " & 0
                    SQLstr2 += ",J104107 =  " & 0
                    SQLstr2 += ",J104108 =  " & 0
                    SQLstr2 += ",J104109 =  " & 0

                    SQLstr2 += ",J104401 =  " & 0
                    SQLstr2 += ",J104402 =  " & 0
                    SQLstr2 += ",J104403 =  " & 0
                    SQLstr2 += ",J104404 =  " & 0
                    SQLstr2 += ",J104405 =  " & 0
                    SQLstr2 += ",J104406 =  " & 0
                    SQLstr2 += ",J104407 =  " & 0
                    SQLstr2 += ",J104408 =  " & 0
                    SQLstr2 += ",J104409 =  " & 0

                    SQLstr2 += ",J104501 =  " & 0
                    SQLstr2 += ",J104502 =  " & 0
                    SQLstr2 += ",J104503 =  " & 0
                    SQLstr2 += ",J104504 =  " & 0
                    SQLstr2 += ",J104505 =  " & 0
                    SQLstr2 += ",J104506 =  " & 0
                    SQLstr2 += ",J104507 =  " & 0
                    SQLstr2 += ",J104508 =  " & 0
                    SQLstr2 += ",J104509 =  " & 0

                    'Where句
                    SQLstr2 += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' Rows are matched on the PKSEQ just read, not on CHKKEY as in J06021更ST.
                    db.ExecuteSql(SQLstr2)

                Loop
            End If

            ' Returns True even when no row matched the filter.
            J06021更12 = True
            Exit Function

        Catch ex As Exception
            Throw New Exception("J06021更12 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Copies work rows into the slots of the matching JISY07021 rows. Each JISY07WK row with the
    ''' same NENDO, TCD and HCD lands in the slot numbered by the DIV that J06021更ST gave it.
    ''' </summary>
    Public Function J06021更13(ByVal gikbn1 As Integer) As Boolean

        Dim reader As Odbc.OdbcDataReader = Nothing
        J06021更13 = False
        Dim SQLstr As String
        Dim SQLstr2 As String

        ' The loop uses tb1's keys and PKSEQ, and tb2's DIV and J00xx values.
        SQLstr = "select "
        SQLstr += " tb1.PKSEQ as tb1_PKSEQ"
        SQLstr += ",tb1.NENDO as tb1_NENDO"
        SQLstr += ",tb1.TUKI as tb1_TUKI"
        SQLstr += ",tb1.TCD as tb1_TCD"
        SQLstr += ",tb1.HCD as tb1_HCD"
        SQLstr += ",tb1.DIV as tb1_DIV"
        SQLstr += ",tb1.CHKKEY as tb1_CHKKEY"

        SQLstr += ",tb1.J100101 as tb1_J100101"
        SQLstr += ",tb1.J100102 as tb1_J100102"
        SQLstr += ",tb1.J100103 as tb1_J100103"
        SQLstr += ",tb1.J100104 as tb1_J100104"
        SQLstr += ",tb1.J100105 as tb1_J100105"
        SQLstr += ",tb1.J100106 as tb1_J100106"
        SQLstr += ",tb1.J100107 as tb1_J100107"
        SQLstr += ",tb1.J100108 as tb1_J100108"
        SQLstr += ",tb1.J100109 as tb1_J100109"

        SQLstr += ",tb1.J100201 as tb1_J100201"
        SQLstr += ",tb1.J100202 as tb1_J100202"
        SQLstr += ",tb1.J100203 as tb1_J100203"
        SQLstr += ",tb1.J100204 as tb1_J100204"
        SQLstr += ",tb1.J100205 as tb1_J100205"
        SQLstr += ",tb1.J100206 as tb1_J100206"
        SQLstr += ",tb1.J100207 as tb1_J100207"
        SQLstr += ",tb1.J100208 as tb1_J100208"
        SQLstr += ",tb1.J100209 as tb1_J100209"

        SQLstr += ",tb1.J100301 as tb1_J100301"
        SQLstr += ",tb1.J100302 as tb1_J100302"
        SQLstr += ",tb1.J100303 as tb1_J100303"
        SQLstr += ",tb1.J100304 as tb1_J100304"
        SQLstr += ",tb1.J100305 as tb1_J100305"
        SQLstr += ",tb1.J100306 as tb1_J100306"
        SQLstr += ",tb1.J100307 as tb1_J100307"
        SQLstr += ",tb1.J100308 as tb1_J100308"
        SQLstr += ",tb1.J100309 as tb1_J100309"

        SQLstr += ",tb1.J100401 as tb1_J100401"
        SQLstr += ",tb1.J100402 as tb1_J100402"
        SQLstr += ",tb1.J100403 as tb1_J100403"
        SQLstr += ",tb1.J100404 as tb1_J100404"
        SQLstr += ",tb1.J100405 as tb1_J100405"
        SQLstr += ",tb1.J100406 as tb1_J100406"
        SQLstr += ",tb1.J100407 as tb1_J100407"
        SQLstr += ",tb1.J100408 as tb1_J100408"
        SQLstr += ",tb1.J100409 as tb1_J100409"

        SQLstr += ",tb1.J104001 as tb1_J104001"
        SQLstr += ",tb1.J104002 as tb1_J104002"
        SQLstr += ",tb1.J104003 as tb1_J104003"
        SQLstr += ",tb1.J104004 as tb1_J104004"
        SQLstr += ",tb1.J104005 as tb1_J104005"
        SQLstr += ",tb1.J104006 as tb1_J104006"
        SQLstr += ",tb1.J104007 as tb1_J104007"
        SQLstr += ",tb1.J104008 as tb1_J104008"
        SQLstr += ",tb1.J104009 as tb1_J104009"

        SQLstr += ",tb1.J104101 as tb1_J104101"
        SQLstr += ",tb1.J104102 as tb1_J104102"
        SQLstr += ",tb1.J104103 as tb1_J104103"
        SQLstr += ",tb1.J104104 as tb1_J104104"
        SQLstr += ",tb1.J104105 as tb1_J104105"
        SQLstr += ",tb1.J104106 as tb1_J104106"
        SQLstr += ",tb1.J104107 as tb1_J104107"
        SQLstr += ",tb1.J104108 as tb1_J104108"
        SQLstr += ",tb1.J104109 as tb1_J104109"

        SQLstr += ",tb1.J104401 as tb1_J104401"
        SQLstr += ",tb1.J104402 as tb1_J104402"
        SQLstr += ",tb1.J104403 as tb1_J104403"
        SQLstr += ",tb1.J104404 as tb1_J104404"
        SQLstr += ",tb1.J104405 as tb1_J104405"
        SQLstr += ",tb1.J104406 as tb1_J104406"
        SQLstr += ",tb1.J104407 as tb1_J104407"
        SQLstr += ",tb1.J104408 as tb1_J104408"
        SQLstr += ",tb1.J104409 as tb1_J104409"

        SQLstr += ",tb1.J104501 as tb1_J104501"
        SQLstr += ",tb1.J104502 as tb1_J104502"
        SQLstr += ",tb1.J104503 as tb1_J104503"
        SQLstr += ",tb1.J104504 as tb1_J104504"
        SQLstr += ",tb1.J104505 as tb1_J104505"
        SQLstr += ",tb1.J104506 as tb1_J104506"
        SQLstr += ",tb1.J104507 as tb1_J104507"
        SQLstr += ",tb1.J104508 as tb1_J104508"
        SQLstr += ",tb1.J104509 as tb1_J104509"

        SQLstr += ",tb2.DIV as tb2_DIV"
        SQLstr += ",tb2.J0001 as tb2_J0001"
        SQLstr += ",tb2.J0002 as tb2_J0002"
        SQLstr += ",tb2.J0003 as tb2_J0003"
        SQLstr += ",tb2.J0004 as tb2_J0004"
        SQLstr += ",tb2.J0040 as tb2_J0040"
        SQLstr += ",tb2.J0041 as tb2_J0041"
        SQLstr += ",tb2.J0044 as tb2_J0044"

        SQLstr += " from JISY07021 as tb1"
        ' The join yields one result row per matching work row. Ranks 1 and 2 of the same pair
        ' therefore produce two separate UPDATEs of the same PKSEQ, each touching a different
        ' slot.
        SQLstr += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        SQLstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLstr += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        'Ⅱ－１保険者（健保組合によっては該当データあり
        SQLstr += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' This is the same gikbn1 switch as in J06021更12, so both methods act on the same set of
        ' JISY07021 rows.
        SQLstr += " and   " & gikbn1.ToString & " = 0)"
        SQLstr += " or ( (select SEL from 保険者マスタ where "
        SQLstr += " TCD = tb1.TCD "
        SQLstr += " and  HCD = tb1.HCD) "
        SQLstr += " = 1 "
        SQLstr += " and   " & gikbn1.ToString & "= 1))"

        ' These repeat the join condition and do not narrow the result further.
        SQLstr += " and  tb1.NENDO = tb2.NENDO "
        SQLstr += " and  tb1.TCD = tb2.TCD "
        SQLstr += " and  tb1.HCD = tb2.HCD "
        SQLstr += " and  tb1.DIV = 00"
        ' DIV above 9 is dropped because slot columns exist only for suffixes 01 to 09. Example: a
        ' pair with twelve work rows fills slots 1 to 9, and its three rows with the smallest
        ' J0041 are not copied.
        SQLstr += " and tb2.DIV <= 9"

        Try

            reader = db.ExecuteSql2(SQLstr)

            If reader.HasRows = True Then

                Do While reader.Read()

                    ' J0041 is converted to Decimal here, so a NULL in the work table raises an
                    ' exception, which the Catch rethrows with the method name.
                    Dim WK_J0041 As Decimal = reader("tb2_J0041")
                    ' J0044 is passed through cm.Round with arguments 4 and 0 before it is stored,
                    ' and that same value is used in the product below.
                    Dim WK_J0044 As Decimal = cm.Round(reader("tb2_J0044"), 4, 0)


                    '健保組合
                    SQLstr2 = "UPDATE JISY07021 SET "

                    'NENDO
                    SQLstr2 += " NENDO =  '" & reader("tb1_NENDO") & "'"
                    'TCD
                    SQLstr2 += ",TCD =  " & reader("tb1_TCD")
                    'HCD
                    SQLstr2 += ",HCD =  " & reader("tb1_HCD")
                    'DIV
                    SQLstr2 += ",DIV =  " & reader("tb1_DIV")
                    'CHKKEY 16
                    SQLstr2 += ",CHKKEY =  '" & Replace(reader("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' index picks the slot. DIV 3 formats with d2 as 03, giving columns J100103,
                    ' J100203, J100303, J100403, J104003, J104103, J104403 and J104503.
                    Dim index As Integer = reader("tb2_DIV")

                    'J0001
                    'J0002
                    'J0003
                    'J0004
                    'J0040
                    SQLstr2 += ",J1001" & index.ToString("d2") & "='" & Replace(reader("tb2_J0001") & "", "'", "''") & "'"
                    ' Each text value has its single quotes doubled, as CHKKEY does, so it stays a
                    ' single SQL literal.
                    SQLstr2 += ",J1002" & index.ToString("d2") & "='" & Replace(reader("tb2_J0002") & "", "'", "''") & "'"
                    SQLstr2 += ",J1003" & index.ToString("d2") & "='" & Replace(reader("tb2_J0003") & "", "'", "''") & "'"
                    SQLstr2 += ",J1004" & index.ToString("d2") & "='" & Replace(reader("tb2_J0004") & "", "'", "''") & "'"
                    ' The next three values go in unquoted as numbers. J1041 gets J0041, J1044
                    ' gets the rounded J0044, and J1045 gets their product passed through cm.Round
                    ' with arguments 0 and 1. For J0041 = 120 and J0044 = 0.25, the product is 30
                    ' before that call.
                    SQLstr2 += ",J1040" & index.ToString("d2") & "='" & Replace(reader("tb2_J0040") & "", "'", "''") & "'"

                    '回数
                    SQLstr2 += ",J1041" & index.ToString("d2") & "=" & WK_J0041
                    '検診率
                    SQLstr2 += ",J1044" & index.ToString("d2") & "=" & WK_J0044
                    '推計対象人数
                    SQLstr2 += ",J1045" & index.ToString("d2") & "=" & cm.Round(WK_J0041 * WK_J0044, 0, 1)

                    'Where句
                    SQLstr2 += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' Only this slot's columns and the unchanged keys are set, so every other slot
                    ' keeps whatever it held. That is why J06021更12 has to clear the slots first.
                    db.ExecuteSql(SQLstr2)

                Loop
            End If

            ' Returns True once every joined row is written, including when the join found
            ' nothing.
            J06021更13 = True
            Exit Function

        Catch ex As Exception
            ' This is the same wrapping as in the other two methods, so the message names the step
            ' that failed.
            Throw New Exception("J06021更13 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

    End Function

End Class
