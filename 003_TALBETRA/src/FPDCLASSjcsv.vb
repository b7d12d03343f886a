' Shifts dates, converts them to Japanese era text through a GENGO table, and reads single values
' or existence flags from the database. It also searches in-memory string arrays whose layout is
' described by FDWFLD. Each database helper builds SQL text, runs it through DBJ.ExecuteSql2,
' reads only the first row and disposes the reader. The array searches find field positions by
' matching names in FDWFLD's comma-separated field list, then fetch the array itself through
' OBJ_SET. They depend on FDWFLD and 保険者マスタ already holding data when they are called.
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' Every database query here goes through this object, either via ExecuteSql2 or, in Refer, via
    ''' GetSchema.
    ''' </summary>
    Public DBJ As OdbcDbIf = New OdbcDbIf()
    ''' <summary>
    ''' OBJ_SET returns this array for the name 保険者マスタ. HYOU_SEARCH_FPD indexes it as (record,
    ''' field), while ワーク有 and ワーク参照1 index it as (field, record).
    ''' </summary>
    Public 保険者マスタ(,) As String = Nothing
    Public JISCNT As Integer = 0
    ''' <summary>
    ''' Table layouts in 21 rows. Column 0 holds a table name and column 1 a comma-separated field
    ''' list. Column 3 holds a comma-separated list of counts per field, which ワーク参照1 reads as the
    ''' number of consecutive values to return.
    ''' </summary>
    Private FDWFLD(20, 5) As Object

    ''' <summary>
    ''' Adds KAZU years (pYM "Y"), months ("M") or days ("D") to pDate. An empty pDate comes back
    ''' unchanged, and any other pYM just reparses and reformats the date. Example: "20240131", "1",
    ''' "M" parses as 2024/01/31, and AddMonths clamps to 2024/02/29.
    ''' </summary>
    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String
        Dim wDate As String
        wDate = pDate
        Try
            If pDate = "" Then
                Return wDate
            End If
            ' Inserts slashes into an 8-character yyyyMMdd value so Date.Parse can read it.
            If Len(pDate) = 8 Then
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If
            Dim dat01 As DateTime
            dat01 = Date.Parse(pDate)
            If pYM = "Y" Then
                dat01 = dat01.AddYears(KAZU)
            End If
            If pYM = "M" Then
                dat01 = dat01.AddMonths(KAZU)
            End If
            If pYM = "D" Then
                dat01 = dat01.AddDays(CInt(KAZU))
            End If
            ' DateTime.ToString() uses the current culture and includes the time, so the result is
            ' not in the yyyyMMdd form that may have been passed in.
            wDate = dat01.ToString()
            Return wDate
        Catch ex As Exception
            Throw New Exception("HizukeWa " + ex.Message(), ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns "  " + era name + " " + a two-digit era year for the GENGO row whose SDATE..EDATE
    ''' range covers pDate, or "" when no row matches. Era year = pDate's year − SDATE's year + 1;
    ''' with SDATE starting "2019" and pDate "2024/05/01" this gives 6, shown as "06". The year is
    ''' taken from the first four characters of pDate.
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String

        Dim rtn As String = ""

        Dim wGengo As String = ""

        Dim wNen As String

        ' The yyyyMMdd form makes the text comparisons with SDATE and EDATE follow date order,
        ' provided those columns hold the same form.
        Dim wDate As String = Date.Parse(pDate).ToString("yyyyMMdd")

        Dim Reader As OdbcDataReader = Nothing

        Dim wSql As String = ""

        wSql = "Select * FROM GENGO Where SDATE <= '" & wDate & "' AND EDATE >= '" & wDate & "';"


        Try
            Reader = DBJ.ExecuteSql2(wSql, -1)
            If Reader.HasRows Then
                ' Only the first matching era row is used.
                Reader.Read()
                wGengo = Reader("GENGO")
                wNen = Reader("SDATE")
                wNen = wNen.Substring(0, 4)

                wNen = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wNen) + 1).ToString("00")
                rtn = "  " & wGengo & " " & wNen
            End If
            Reader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetWareki " + ex.Message(), ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        Return rtn

    End Function
    ''' <summary>
    ''' Same era lookup as GetWareki, with two characters starting at index 5 of pDate appended as
    ''' the month. This requires a separator at index 4: "2024/05/01" gives "05", while "20240501"
    ''' would give "50".
    ''' </summary>
    Public Function GetWarekiYM(ByVal pDate As String) As String

        Dim rtn As String = ""

        Dim wGengo As String = ""

        Dim wNen As String

        Dim wDate As String = Date.Parse(pDate).ToString("yyyyMMdd")

        Dim Reader As OdbcDataReader = Nothing

        Dim wSql As String = ""

        wSql = "Select * FROM GENGO Where SDATE <= '" & wDate & "' AND EDATE >= '" & wDate & "';"


        Try
            Reader = DBJ.ExecuteSql2(wSql, -1)
            If Reader.HasRows Then
                Reader.Read()
                wGengo = Reader("GENGO")
                wNen = Reader("SDATE")
                wNen = wNen.Substring(0, 4)

                wNen = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wNen) + 1).ToString("00")
                rtn = "  " & wGengo & " " & wNen & pDate.Substring(5, 2)
            End If


        Catch ex As Exception
            Throw New Exception("GetWarekiYM " + ex.Message(), ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Fills a template with era data. FMT is uppercased first, so GG, JJ, MM, DD, ZM and ZD are
    ''' matched case-insensitively. GG becomes the era name, JJ the zero-padded era year, MM and DD
    ''' the zero-padded month and day, and ZM and ZD the month and day space-padded to two
    ''' characters. Example: "2024/05/03" with an era starting in 2019 and template "GGJJ.ZM.ZD"
    ''' gives era name + "06. 5. 3". No matching era returns "".
    ''' </summary>
    Public Function GetWareki2(ByVal pDate As String, ByVal FMT As String) As String

        Dim rtn As String = ""

        Dim wGengo As String = ""

        Dim wNen As String

        Dim wDate As String = ""

        Dim wFMT As String = ""

        Dim Reader As OdbcDataReader = Nothing

        Dim wSql As String = ""

        wDate = Date.Parse(pDate).ToString("yyyyMMdd")

        wFMT = FMT.ToUpper

        wSql = "Select * FROM GENGO Where SDATE <= '" & wDate & "' AND EDATE >= '" & wDate & "';"


        Try
            Reader = DBJ.ExecuteSql2(wSql, -1)
            If Reader.HasRows Then
                Reader.Read()
                wGengo = Reader("GENGO")
                wNen = Reader("SDATE")
                wNen = wNen.Substring(0, 4)

                ' The integer result is stored into a String variable, and Val turns it back into
                ' a number for "00" formatting below.
                wNen = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wNen) + 1)
                rtn = wFMT

                rtn = rtn.Replace("GG", wGengo) '年号文字の設定 
                rtn = rtn.Replace("JJ", Val(wNen).ToString("00"))         '年号年の設定

                ' MM and DD are replaced before ZM and ZD, so in a template such as "ZDD" the DD
                ' is consumed first.
                rtn = rtn.Replace("MM", wDate.Substring(4, 2))      '月
                rtn = rtn.Replace("DD", wDate.Substring(6, 2))      '日
                If wFMT.IndexOf("ZM") >= 0 Then
                    ' Prefixing a space and keeping the right two characters pads to width 2: 5
                    ' becomes " 5", and 12 stays "12".
                    Dim wMM As String = " " + Val(wDate.Substring(4, 2)).ToString()
                    wMM = Right(wMM, 2)
                    rtn = rtn.Replace("ZM", wMM)          '月ゼット
                End If
                If wFMT.IndexOf("ZD") >= 0 Then
                    Dim wDD As String = " " + Val(wDate.Substring(6, 2)).ToString()
                    wDD = Right(wDD, 2)
                    rtn = rtn.Replace("ZD", wDD)          '日ゼット
                End If
            End If


        Catch ex As Exception
            ' Callers see the prefix GetWarekiYM2 in this message.
            Throw New Exception("GetWarekiYM2 " + ex.Message(), ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        Return rtn

    End Function

    Public Function DSPFLG(ByVal SRTWK(,) As String, ByVal CNT As Integer) As String
        Dim rtn As Boolean = False

        Dim Oldstr(2) As Integer
        Dim Newstr(2) As Integer
        Dim KeyMstr(2) As Integer
        Dim KeySstr(2) As Integer
        Dim KeyGstr(2) As Integer
        Dim Outstr(2) As Integer


        Return rtn
    End Function

    ''' <summary>
    ''' Returns the index of the first record in SAKI's array whose key fields equal those of record
    ''' MOTO_POS in MOTO's array, or -1. Key positions come from matching KEY_ITEM names against
    ''' each table's FDWFLD field list.
    ''' </summary>
    Public Function HYOU_SEARCH_FPD(ByVal MOTO As String, ByVal MOTO_POS As Integer, ByVal SAKI As String, ByVal KEY_ITEM() As String) As Integer


        Dim i1 As Integer = 0
        Dim i2 As Integer = 0
        Dim ifldlist As Object = New Object()
        Dim SafldList As Object = New Object()
        Dim KeyMoto As Integer() = Nothing
        Dim KeySaki As Integer() = Nothing
        Dim fldlist As String()
        Dim IKEY_MAX As Integer = -1
        Dim SKEY_MAX As Integer = -1
        Dim wstr As String = ""

        '見つからない時は-1を返す
        HYOU_SEARCH_FPD = -1

        Try

            ' Start each key list with one element so both arrays exist even if no key name
            ' matches.
            ReDim KeyMoto(0)
            ReDim KeySaki(0)

            '戻り値は配列の要素００から、要素数-1の値を戻す
            i1 = 0
            For i1 = 0 To 20
                If FDWFLD(i1, 0) = MOTO Then
                    wstr = FDWFLD(i1, 1)
                    ' Renames the SRTWK field list so its Japanese names match the English key
                    ' names. NENDO becomes NENDO1 first so that a field renamed from 年度 to NENDO
                    ' is not confused with an existing NENDO; doing it the other way round would
                    ' turn 年度 into NENDO1.
                    If MOTO = "SRTWK" Then
                        wstr = wstr.Replace("NENDO", "NENDO1")
                        wstr = wstr.Replace("年度", "NENDO")
                        wstr = wstr.Replace("TUKI", "TUKI1")
                        wstr = wstr.Replace("年月", "TUKI")
                    End If
                    fldlist = wstr.Split(",")
                    ' The k-th entries of KeyMoto and KeySaki are paired in the comparison below.
                    ' Every KEY_ITEM name must therefore appear in both field lists; a name found
                    ' in only one list shifts the later pairs out of step.
                    For j As Integer = 0 To KEY_ITEM.Length - 1
                        For i2 = 0 To fldlist.Length - 1
                            If fldlist(i2) = KEY_ITEM(j) Then
                                IKEY_MAX = IKEY_MAX + 1
                                ReDim Preserve KeyMoto(IKEY_MAX)
                                KeyMoto(IKEY_MAX) = i2
                                Exit For
                            End If
                        Next
                    Next
                    Exit For
                End If
            Next

            i1 = 0
            For i1 = 0 To 20
                If FDWFLD(i1, 0) = SAKI Then
                    fldlist = FDWFLD(i1, 1).split(",")
                    For j As Integer = 0 To KEY_ITEM.Length - 1
                        For i2 = 0 To fldlist.Length - 1
                            If fldlist(i2) = KEY_ITEM(j) Then
                                SKEY_MAX = SKEY_MAX + 1
                                ReDim Preserve KeySaki(SKEY_MAX)
                                KeySaki(SKEY_MAX) = i2
                                Exit For
                            End If
                        Next
                    Next
                    Exit For
                End If
            Next

            ifldlist = OBJ_SET(MOTO)
            SafldList = OBJ_SET(SAKI)

            Dim flg As String = ""
            IKEY_MAX = -1
            ' The first dimension is treated as records. For each record, flg becomes "1" after
            ' each matching key and is cleared on the first mismatch, so a record counts only when
            ' all SKEY_MAX+1 keys match. If no keys were found (SKEY_MAX = -1), the inner loop
            ' never runs and -1 is returned.
            For i1 = 0 To SafldList.GetLength(0) - 1
                flg = ""
                For i2 = 0 To SKEY_MAX
                    If SafldList(i1, KeySaki(i2)) <> ifldlist(MOTO_POS, KeyMoto(i2)) Then
                        flg = ""
                        Exit For
                    Else
                        flg = "1"
                        ' IKEY_MAX is reused here to hold the matching record index.
                        IKEY_MAX = i1
                    End If
                Next
                If flg = "1" Then Exit For
            Next
            If flg = "1" Then
                HYOU_SEARCH_FPD = IKEY_MAX
            End If
        Catch ex As Exception
            Throw New Exception("HYOU_SEARCH_FPD " + ex.Message(), ex)
        End Try
    End Function
    ''' <summary>
    ''' Maps a table name to its in-memory array. Only 保険者マスタ is mapped; any other name returns a
    ''' new empty Object.
    ''' </summary>
    Private Function OBJ_SET(ByVal CNAME As String) As Object
        Dim rtn_obj As Object = New Object()
        Select Case CNAME
            Case "保険者マスタ"
                rtn_obj = 保険者マスタ
        End Select

        Return rtn_obj
    End Function
    ''' <summary>
    ''' Returns the first row's value of pItem from pTable as text. If pItem contains "+", "-", "* "
    ''' or "/ ", it is treated as an expression, aliased as item and read as a number. Otherwise the
    ''' column type from the schema decides whether it is a number. A numeric result that is NULL or
    ''' has no row gives "0", and a text result gives "". pItem, pTable and pCond go into the SQL
    ''' exactly as given.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As String
        Dim rtn As String = ""
        Dim calflg As Boolean = False
        Dim Reader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim SCHM As DataTable = New DataTable()
        Dim dttype As String
        Dim NumFLG As Boolean = False

        ' "* " and "/ " need a trailing space, so a bare "*" such as in COUNT(*) does not make the
        ' item an expression.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            calflg = True
            NumFLG = True
            pItem = pItem + " As item"
        End If

        sql = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If

        sql = sql & ";"

        Try
            If Not calflg Then

                SCHM = DBJ.GetSchema(pTable.ToLower)

                For i As Integer = 0 To SCHM.Rows.Count - 1
                    ' Schema column names are compared with the lowercased pItem. A column not
                    ' found here leaves NumFLG False, so it is handled as text.
                    If SCHM.Rows(i)("COLUMN_NAME").ToString() = pItem.ToLower() Then
                        dttype = SCHM.Rows(i)("TYPE_NAME")
                        ' Any type name containing char, date or time counts as text; every other
                        ' type counts as numeric.
                        If dttype.IndexOf("varchar", System.StringComparison.OrdinalIgnoreCase) >= 0 Or
                            dttype.IndexOf("char", System.StringComparison.OrdinalIgnoreCase) >= 0 Or
                            dttype.IndexOf("Date", System.StringComparison.OrdinalIgnoreCase) >= 0 Or
                            dttype.IndexOf("time", System.StringComparison.OrdinalIgnoreCase) >= 0 Or
                            dttype.IndexOf("timestamp", System.StringComparison.OrdinalIgnoreCase) >= 0 Then
                            NumFLG = False
                            Exit For
                        Else
                            NumFLG = True
                            Exit For
                        End If
                    End If
                Next

            End If

            Reader = DBJ.ExecuteSql2(sql, -1)
            If Reader.HasRows Then
                Reader.Read()
                If calflg Then
                    rtn = GetValue(Reader, "item", NumFLG)
                Else
                    rtn = GetValue(Reader, pItem, NumFLG)
                End If
            Else
                If NumFLG Then
                    rtn = "0"
                Else
                    rtn = ""
                End If
            End If
            Reader.Dispose()
        Catch ex As Exception
            If Reader IsNot Nothing Then Reader.Dispose()
            Throw New Exception("Refer", ex)
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Returns column 0 of the first row as a Decimal, or 0 when no row matches. A NULL value
    ''' cannot convert to Decimal, so it surfaces as the wrapped exception.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Decimal

        Dim rtn As Decimal = 0

        Dim Reader As OdbcDataReader = Nothing

        Dim sql As String = ""

        Dim SCHM As DataTable = New DataTable()

        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            pItem = pItem + " As item"
        End If

        sql = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If

        sql = sql & ";"

        Try
            Reader = DBJ.ExecuteSql2(sql, -1)
            If Reader.HasRows Then
                Reader.Read()
                rtn = Reader(0)
            End If
            Reader.Dispose()
        Catch ex As Exception
            If Reader IsNot Nothing Then Reader.Dispose()
            Throw New Exception("Refer2 " + ex.Message(), ex)
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Reads a column by name from the reader's current row. NULL becomes "0" when pNum is set and
    ''' "" otherwise; other values use ToString in the current culture. GetOrdinal throws if strName
    ''' is not in the result.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String

        Dim rtn As String = ""
        Dim Index As Integer = 0

        Index = myReader.GetOrdinal(strName) 'インデックスを取得

        If myReader.IsDBNull(Index) Then  'NULLだった場合
            If pNum Then
                rtn = "0"
            Else
                rtn = ""
            End If
        Else
            rtn = myReader.GetValue(Index).ToString() 'データを取得
        End If

        Return rtn

    End Function

    ''' <summary>
    ''' Removes trailing commas by walking back from the end to the last non-comma character.
    ''' "A,B,,," becomes "A,B" and "" stays "", but ",,," ends with wPT = 1 and returns ",".
    ''' </summary>
    Private Function CNM_CUT(ByVal inSTR As String) As String
        Dim wPOS As Integer = 0
        Dim wPT As Integer = inSTR.Length
        wPOS = inSTR.Length
        While wPOS >= 1
            wPT = wPOS
            Dim wSTR As String = Mid(inSTR, wPOS, 1)
            If wSTR <> "," Then Exit While
            wPOS = wPOS - 1
        End While

        CNM_CUT = Mid(inSTR, 1, wPT)
    End Function

    ''' <summary>
    ''' pKbn = 1 returns True when at least one row has pItem equal to pData under pCond. Any other
    ''' pKbn inverts this and returns True only when no row exists. This overload quotes pData and
    ''' doubles its single quotes; pItem, pTable and pCond are inserted as given.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim rtn As Boolean = False

        Dim Reader As OdbcDataReader = Nothing

        Dim sql As String = ""
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= '" & Replace(pData, "'", "''") & "'"

        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"
        Try
            Reader = DBJ.ExecuteSql2(sql, -1)
            If Reader.HasRows Then
                Reader.Read()

                If pKbn = 1 Then
                    rtn = True
                Else
                    rtn = False
                End If
            Else
                If pKbn = 1 Then
                    rtn = False
                Else
                    rtn = True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist1 " + ex.Message(), ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Same rule as the string overload, with pData inserted unquoted as a number.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim rtn As Boolean = False

        Dim Reader As OdbcDataReader = Nothing

        Dim sql As String = ""
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData

        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"
        Try
            Reader = DBJ.ExecuteSql2(sql, -1)
            If Reader.HasRows Then
                Reader.Read()

                If pKbn = 1 Then
                    rtn = True
                Else
                    rtn = False
                End If
            Else
                If pKbn = 1 Then
                    rtn = False
                Else
                    rtn = True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist2 " + ex.Message(), ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Same rule again, with the Decimal inserted unquoted in its string form.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean


        Dim rtn As Boolean = False

        Dim Reader As OdbcDataReader = Nothing

        Dim sql As String = ""
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData

        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"
        Try
            Reader = DBJ.ExecuteSql2(sql, -1)
            If Reader.HasRows Then
                Reader.Read()

                If pKbn = 1 Then
                    rtn = True
                Else
                    rtn = False
                End If
            Else
                If pKbn = 1 Then
                    rtn = False
                Else
                    rtn = True
                End If
            End If

        Catch ex As Exception
            Throw New Exception("Exist3 " + ex.Message(), ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Checks in memory whether some record of テーブル has 項目 equal to 値 and also meets every "name =
    ''' value" part of 条件. Example: 条件 "HCD='01' AND KBN=2" adds the pairs (HCD, 01) and (KBN, 2),
    ''' making kyCNT 3. lstTBL row 0 holds the main item, rows 1 to 10 hold the conditions, and
    ''' column 2 holds each name's position in the field list.
    ''' </summary>
    Public Function ワーク有(ByVal 値 As String, ByVal テーブル As String, ByVal 項目 As String, Optional ByVal 条件 As String = "") As Boolean

        Dim rtn As Boolean = False

        Dim ix As Integer = 0
        Dim ykj As Integer = 0
        Dim And_WK() As String = Nothing
        Dim kyWK() As String = Nothing
        Dim kyCNT As Integer = 0
        Dim kyOFST As Integer = 0
        Dim lstTBL(10, 3) As String
        Dim tblOBJ As Object
        Dim Str_WK() As String = Nothing
        Dim Kbn As Integer = 0
        Dim rtnFLG As Boolean = False
        Dim Joken As String = 条件
        ' Only the spellings and, And and AND are split on, and AND appearing inside a name or
        ' value also splits there. Each part needs an "=" or kyWK(1) throws.
        Joken = Joken.Replace("and", "AND")
        Joken = Joken.Replace("And", "AND")
        Try

            lstTBL(0, 0) = 項目
            lstTBL(0, 1) = 値
            kyCNT = 1
            If 条件 <> "" Then


                '■キー設定 
                And_WK = Split(Joken, "AND")
                For ix = 0 To And_WK.Length - 1
                    kyWK = Split(And_WK(ix), "=")
                    lstTBL(ix + 1, 0) = kyWK(0).Replace("""", "").Replace("'", "").Trim
                    lstTBL(ix + 1, 1) = kyWK(1).Replace("""", "").Replace("'", "").Trim
                    If lstTBL(ix + 1, 0) = "HCD" Then
                        Dim wHCD As Integer = Val(lstTBL(ix + 1, 1))
                    End If
                    kyCNT = kyCNT + 1
                Next
            End If

            '■キー位置 
            For ix = 0 To FDWFLD.GetLength(0) - 1
                ' If テーブル is not found, kyOFST stays 0 and row 0's field list is used.
                If FDWFLD(ix, 0) = テーブル Then
                    kyOFST = ix
                    Exit For
                End If
            Next
            Str_WK = Split(FDWFLD(kyOFST, 1), ",")
            For ykj = 0 To lstTBL.GetLength(0) - 1
                ' Unused lstTBL rows are Nothing, and Nothing = "" is True in VB string
                ' comparison, so the loop stops after the last filled row.
                If lstTBL(ykj, 0) = "" Then
                    Exit For
                End If
                '■文字トリム 
                For ix = 0 To Str_WK.Length - 1
                    Str_WK(ix) = Str_WK(ix).Replace("""", "")
                    If lstTBL(ykj, 0) = Str_WK(ix) Then
                        ' The position is stored as text and converted back when it is used as an
                        ' array index below.
                        lstTBL(ykj, 2) = ix
                        Exit For
                    End If
                Next
            Next
            tblOBJ = OBJ_SET(テーブル)

            ' The second dimension is treated as records and the first as field positions. Kbn
            ' counts the main item plus each matching condition, and equals kyCNT only when all of
            ' them match.
            For ix = 0 To tblOBJ.GetLength(1) - 1
                If tblOBJ(lstTBL(0, 2), ix) = lstTBL(0, 1) Then
                    Kbn = 1
                    For ykj = 1 To kyCNT - 1
                        If tblOBJ(lstTBL(ykj, 2), ix) = lstTBL(ykj, 1) Then
                            Kbn = Kbn + 1
                        End If
                    Next
                    If Kbn = kyCNT Then
                        rtnFLG = True
                        Exit For
                    End If
                End If


            Next

            Return rtnFLG
        Catch ex As Exception
            Throw New Exception("ワーク有 " + ex.Message(), ex)
        Finally
        End Try


    End Function

    '現在位置から、探すレコードを指定すれば、配列値を返す 
    Private Function ワーク参照1(ByVal テーブル As String, _
                                ByVal 項目 As String, _
                                ByVal 条件 As String, _
                                ByVal ST_POS As Integer) As String()

        ' Scans records from ST_POS onward for the first one meeting every "name = value" part of
        ' 条件, which is split on uppercase AND only. From that record it returns wCOL consecutive
        ' values starting at 項目's field position. "[]" in 項目 becomes "01", so "KIN[]" names the
        ' first of a group, and wCOL is read from FDWFLD column 3 at the same index.
        Dim ix As Integer = 0
        Dim ykj As Integer = 0
        Dim hwk As Integer = 0
        Dim And_WK() As String = Nothing
        Dim kyWK() As String = Nothing
        Dim kyCNT As Integer = 0
        Dim kyOFST As Integer = 0
        Dim lstTBL(10, 3) As String
        Dim tblOBJ As Object
        Dim wstr As String = ""
        Dim FldNum As Integer = 0
        Dim Str_WK() As String = Nothing
        Dim wCOL As Integer = 0
        Dim wCNT As Integer = 0
        Dim GetData() As String = Nothing
        Dim wKEY As Integer = -1
        ReDim GetData(0)


        Try

            ' 条件 must be non-empty and each part must contain "=", or kyWK(1) throws.
            And_WK = Split(条件, "AND")
            For ix = 0 To And_WK.Length - 1
                kyWK = Split(And_WK(ix), "=")
                lstTBL(ix, 0) = kyWK(0).Replace("""", "").Replace("'", "").Trim
                lstTBL(ix, 1) = kyWK(1).Replace("""", "").Replace("'", "").Trim
                kyCNT = kyCNT + 1
            Next

            '■キー位置 
            For ix = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(ix, 0) = テーブル Then
                    kyOFST = ix
                    Exit For
                End If
            Next

            Str_WK = Split(FDWFLD(kyOFST, 1), ",")
            For ykj = 0 To lstTBL.GetLength(0) - 1
                If lstTBL(ykj, 0) = "" Then
                    Exit For
                End If
                '■文字トリム 
                For ix = 0 To Str_WK.Length - 1
                    Str_WK(ix) = Str_WK(ix).Replace("""", "")
                    If lstTBL(ykj, 0) = Str_WK(ix) Then
                        lstTBL(ykj, 2) = ix
                        Exit For
                    End If
                Next
            Next
            '項目の番号を検索
            wstr = 項目.Replace("[]", "01")
            For ykj = 0 To Str_WK.Length - 1
                If wstr = Str_WK(ykj) Then
                    FldNum = ykj
                    And_WK = Nothing
                    And_WK = Split(FDWFLD(kyOFST, 3), ",")
                    And_WK(ykj) = And_WK(ykj).Replace("""", "")
                    wCOL = Integer.Parse(And_WK(ykj))
                    Exit For
                End If
            Next

            ' If 項目 is not found, wCOL is 0 and this yields an empty array.
            ReDim GetData(wCOL - 1)

            tblOBJ = OBJ_SET(テーブル)

            ' Records before ST_POS are skipped. All kyCNT conditions must match, counted in wCNT.
            For ix = ST_POS To tblOBJ.GetLength(1) - 1
                wCNT = 0
                For ykj = 0 To kyCNT - 1
                    If tblOBJ(lstTBL(ykj, 2), ix) = lstTBL(ykj, 1) Then
                        wCNT = wCNT + 1
                    End If
                Next
                'すべて一致している
                If wCNT = kyCNT Then
                    wKEY = -1
                    ' Values are read from field positions FldNum to FldNum+wCOL−1 of the matching
                    ' record.
                    For hwk = FldNum To FldNum + wCOL - 1 Step 1
                        wKEY = wKEY + 1
                        GetData(wKEY) = tblOBJ(hwk, ix)
                    Next

                    Return GetData
                End If
            Next

            ' With no match the array still has wCOL elements, all Nothing.
            Return GetData
        Catch ex As Exception
            Throw New Exception("ワーク参照1 " + ex.Message(), ex)
        Finally
        End Try
    End Function

End Class
