Option Strict Off

Imports System.Text
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.ClsSaveFile

Partial Public Class FPDCLASSjcsv
#Region "JY06 実施報告データ"
#Region "JY060114ZCV 実施報告データ"
    ''' <summary>
    ''' JY060114ZCV()CSVファイル書き込み(JISY07011)
    ''' </summary>
    ''' <param name="g選択">1:保険者マスタで選択(SEL=1)された保険者   0:指定の保険者番号のみ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JY060114ZCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim strOUT As String = ""
        Dim bolFileOpen As Boolean = False
        Dim wRECCNT As Integer = 0

        '対象データ取得
        SQLSTR = "SELECT "
        SQLSTR = SQLSTR & " tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ",tb1.J204001 As tb1_J204001"
        SQLSTR = SQLSTR & ",tb1.J204401 As tb1_J204401"
        SQLSTR = SQLSTR & ",tb1.J204101 As tb1_J204101"
        SQLSTR = SQLSTR & ",tb1.J204501 As tb1_J204501"
        SQLSTR = SQLSTR & ",tb1.J204002 As tb1_J204002"
        SQLSTR = SQLSTR & ",tb1.J204402 As tb1_J204402"
        SQLSTR = SQLSTR & ",tb1.J204102 As tb1_J204102"
        SQLSTR = SQLSTR & ",tb1.J204502 As tb1_J204502"
        SQLSTR = SQLSTR & ",tb1.J204003 As tb1_J204003"
        SQLSTR = SQLSTR & ",tb1.J204403 As tb1_J204403"
        SQLSTR = SQLSTR & ",tb1.J204103 As tb1_J204103"
        SQLSTR = SQLSTR & ",tb1.J204503 As tb1_J204503"
        SQLSTR = SQLSTR & ",tb1.J204004 As tb1_J204004"
        SQLSTR = SQLSTR & ",tb1.J204404 As tb1_J204404"
        SQLSTR = SQLSTR & ",tb1.J204104 As tb1_J204104"
        SQLSTR = SQLSTR & ",tb1.J204504 As tb1_J204504"
        SQLSTR = SQLSTR & ",tb1.J204005 As tb1_J204005"
        SQLSTR = SQLSTR & ",tb1.J204405 As tb1_J204405"
        SQLSTR = SQLSTR & ",tb1.J204105 As tb1_J204105"
        SQLSTR = SQLSTR & ",tb1.J204505 As tb1_J204505"
        SQLSTR = SQLSTR & ",tb1.J204006 As tb1_J204006"
        SQLSTR = SQLSTR & ",tb1.J204406 As tb1_J204406"
        SQLSTR = SQLSTR & ",tb1.J204106 As tb1_J204106"
        SQLSTR = SQLSTR & ",tb1.J204506 As tb1_J204506"
        SQLSTR = SQLSTR & ",tb1.J204007 As tb1_J204007"
        SQLSTR = SQLSTR & ",tb1.J204407 As tb1_J204407"
        SQLSTR = SQLSTR & ",tb1.J204107 As tb1_J204107"
        SQLSTR = SQLSTR & ",tb1.J204507 As tb1_J204507"
        SQLSTR = SQLSTR & ",tb1.J204008 As tb1_J204008"
        SQLSTR = SQLSTR & ",tb1.J204408 As tb1_J204408"
        SQLSTR = SQLSTR & ",tb1.J204108 As tb1_J204108"
        SQLSTR = SQLSTR & ",tb1.J204508 As tb1_J204508"
        SQLSTR = SQLSTR & ",tb1.J204009 As tb1_J204009"
        SQLSTR = SQLSTR & ",tb1.J204409 As tb1_J204409"
        SQLSTR = SQLSTR & ",tb1.J204109 As tb1_J204109"
        SQLSTR = SQLSTR & ",tb1.J204509 As tb1_J204509"
        SQLSTR = SQLSTR & ",tb1.J2201 As tb1_J2201"
        SQLSTR = SQLSTR & ",tb1.J2205 As tb1_J2205"
        SQLSTR = SQLSTR & " from JISY07011 As tb1 "
        ' The year is embedded with single quotes doubled. The prefecture and insurer numbers go
        ' through Val, so only numbers reach the SQL, and non-numeric text becomes 0. AND binds
        ' tighter than OR, so g選択=0 matches only pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択=1 matches only insurers with
        ' SEL=1 in 保険者マスタ. Any other g選択 returns no rows. An insurer missing from the master gives
        ' NULL, which is not 1, so it is skipped.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  " _
                        & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  (" _
                        & "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 " _
                        & "or  " _
                        & "(select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1" _
                        & ")) " _
                        & "and tb1.HCD between 300 and 887  and  tb1.DIV=13 "

        ' NENDO is fixed by the WHERE clause, so rows come out in insurer-number order.
        SQLSTR = SQLSTR & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY060114ZCV = False '異常の時、Falseを戻す
        ' Code page 932 is Shift-JIS, so the header and the names are written as Shift-JIS bytes.
        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        ' False means an existing file at pPATH is overwritten. The writer is opened outside Try,
        ' so an open failure propagates unwrapped and skips the Finally cleanup.
        Dim myWriter As New StreamWriter(pPATH, False, enc)
        ' This tells Finally whether the writer still needs closing. It is cleared after the
        ' normal close so the writer is not closed twice.
        bolFileOpen = True
        Try
            Dim ONEITM = ""
            ' The header has 41 fields: 3, then 9 groups of 4, then 2. Its order must match the
            ' data line field for field. Each group follows the select order 0xx, 4xx, 1xx, 5xx,
            ' and its labels run J2040/J2044/J2041/J2045, J2050/J2054/J2051/J2055, and so on.
            ONEITM = ONEITM & """" & "年度" & """"
            ONEITM = ONEITM & "," & """" & "保険者番号" & """"
            ONEITM = ONEITM & "," & """" & "保険者名" & """"
            ONEITM = ONEITM & "," & """" & "J2040" & """"   '‵J204001‵ As tb1_J204001" 機関コード
            ONEITM = ONEITM & "," & """" & "J2044" & """"   '‵J204401‵ As tb1_J204401" 対象人員
            ONEITM = ONEITM & "," & """" & "J2041" & """"   '‵J204101‵ As tb1_J204101" 　医療費
            ONEITM = ONEITM & "," & """" & "J2045" & """"   '‵J204501‵ As tb1_J204501" 　点検有無
            ONEITM = ONEITM & "," & """" & "J2050" & """"   '‵J204002‵ As tb1_J204002" 
            ONEITM = ONEITM & "," & """" & "J2054" & """"   '‵J204402‵ As tb1_J204402" 
            ONEITM = ONEITM & "," & """" & "J2051" & """"   '‵J204102‵ As tb1_J204102" 
            ONEITM = ONEITM & "," & """" & "J2055" & """"   '‵J204502‵ As tb1_J204502" 
            ONEITM = ONEITM & "," & """" & "J2060" & """"   '‵J204003‵ As tb1_J204003" 
            ONEITM = ONEITM & "," & """" & "J2064" & """"   '‵J204403‵ As tb1_J204403" 
            ONEITM = ONEITM & "," & """" & "J2061" & """"   '‵J204103‵ As tb1_J204103" 
            ONEITM = ONEITM & "," & """" & "J2065" & """"   '‵J204503‵ As tb1_J204503" 
            ONEITM = ONEITM & "," & """" & "J2070" & """"   '‵J204004‵ As tb1_J204004" 
            ONEITM = ONEITM & "," & """" & "J2074" & """"   '‵J204404‵ As tb1_J204404" 
            ONEITM = ONEITM & "," & """" & "J2071" & """"   '‵J204104‵ As tb1_J204104" 
            ONEITM = ONEITM & "," & """" & "J2075" & """"   '‵J204504‵ As tb1_J204504" 
            ONEITM = ONEITM & "," & """" & "J2080" & """"   '‵J204005‵ As tb1_J204005" 
            ONEITM = ONEITM & "," & """" & "J2084" & """"   '‵J204405‵ As tb1_J204405" 
            ONEITM = ONEITM & "," & """" & "J2081" & """"   '‵J204105‵ As tb1_J204105" 
            ONEITM = ONEITM & "," & """" & "J2085" & """"   '‵J204505‵ As tb1_J204505" 
            ONEITM = ONEITM & "," & """" & "J2090" & """"   '‵J204006‵ As tb1_J204006" 
            ONEITM = ONEITM & "," & """" & "J2094" & """"   '‵J204406‵ As tb1_J204406" 
            ONEITM = ONEITM & "," & """" & "J2091" & """"   '‵J204106‵ As tb1_J204106" 
            ONEITM = ONEITM & "," & """" & "J2095" & """"   '‵J204506‵ As tb1_J204506" 
            ONEITM = ONEITM & "," & """" & "J2100" & """"   '‵J204007‵ As tb1_J204007" 
            ONEITM = ONEITM & "," & """" & "J2104" & """"   '‵J204407‵ As tb1_J204407" 
            ONEITM = ONEITM & "," & """" & "J2101" & """"   '‵J204107‵ As tb1_J204107" 
            ONEITM = ONEITM & "," & """" & "J2105" & """"   '‵J204507‵ As tb1_J204507" 
            ONEITM = ONEITM & "," & """" & "J2110" & """"   '‵J204008‵ As tb1_J204008" 
            ONEITM = ONEITM & "," & """" & "J2114" & """"   '‵J204408‵ As tb1_J204408" 
            ONEITM = ONEITM & "," & """" & "J2111" & """"   '‵J204108‵ As tb1_J204108" 
            ONEITM = ONEITM & "," & """" & "J2115" & """"   '‵J204508‵ As tb1_J204508" 
            ONEITM = ONEITM & "," & """" & "J2120" & """"   '‵J204009‵ As tb1_J204009" 
            ONEITM = ONEITM & "," & """" & "J2124" & """"   '‵J204409‵ As tb1_J204409" 
            ONEITM = ONEITM & "," & """" & "J2121" & """"   '‵J204109‵ As tb1_J204109" 
            ONEITM = ONEITM & "," & """" & "J2125" & """"   '‵J204509‵ As tb1_J204509" 
            ONEITM = ONEITM & "," & """" & "J2201" & """"   '‵J2201‵ As tb1_J2201" 
            ONEITM = ONEITM & "," & """" & "J2205" & """"   '‵J2205‵ As tb1_J2205" 
            myWriter.WriteLine(ONEITM)

            myReader = DBJ.ExecuteSql2(SQLSTR, -1)
            ' With no rows, only the header is written, and Finally then deletes the file.
            If myReader.HasRows = True Then
                While (myReader.Read())
                    strOUT = ""
                    strOUT = strOUT & """" & GetWareki2(myReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer number is zero-padded to three digits and left unquoted. The
                    ' WHERE range 300–887 means it is always three digits already.
                    strOUT = strOUT & "," & Val(myReader("tb1_HCD")).ToString("000")
                    ' The master is looked up twice per row. The name is quoted only when one is
                    ' found; otherwise the field is left empty rather than "".
                    strOUT = strOUT & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")
                    strOUT = strOUT & ","      '"J2040" ‵J204001‵ As tb1_J204001" 機関コード
                    ' Institution codes are quoted only when present. The counts and amounts
                    ' around them are written unquoted, as the reader returns them.
                    strOUT = strOUT & If(myReader("tb1_J204001") <> "", """" & Replace(myReader("tb1_J204001"), """", """""") & """", "")
                    ' Fix truncates toward zero to four decimals instead of rounding. For example,
                    ' 12.34567 becomes 123456.7, then 123456, then "12.3456", and -1.23456 becomes
                    ' "-1.2345". A value that is not a number makes Decimal.Parse throw, which
                    ' ends the export.
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204401")) * 10000) / 10000).ToString("0.0000")    '"J2044" ‵J204401‵ As tb1_J204401" 対象人員 単位千人
                    strOUT = strOUT & "," & myReader("tb1_J204101")  '"J2041" ‵J204101‵ As tb1_J204101" 　医療費　円
                    strOUT = strOUT & "," & myReader("tb1_J204501")  '"J2045" ‵J204501‵ As tb1_J204501" 　点検有無
                    strOUT = strOUT & "," & If(myReader("tb1_J204002") <> "", """" & Replace(myReader("tb1_J204002"), """", """""") & """", "")      '"J2050" ‵J204002‵ As tb1_J204002" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204402")) * 10000) / 10000).ToString("0.0000")    '"J2054" ‵J204402‵ As tb1_J204402" 
                    strOUT = strOUT & "," & myReader("tb1_J204102")    '"J2051" ‵J204102‵ As tb1_J204102" 
                    strOUT = strOUT & "," & myReader("tb1_J204502")    '"J2055" ‵J204502‵ As tb1_J204502" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204003") <> "", """" & Replace(myReader("tb1_J204003"), """", """""") & """", "")      '"J2060" ‵J204003‵ As tb1_J204003" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204403")) * 10000) / 10000).ToString("0.0000")  '"J2064" ‵J204403‵ As tb1_J204403" 
                    strOUT = strOUT & "," & myReader("tb1_J204103")   '"J2061" ‵J204103‵ As tb1_J204103" 
                    strOUT = strOUT & "," & myReader("tb1_J204503")    '"J2065" ‵J204503‵ As tb1_J204503" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204004") <> "", """" & Replace(myReader("tb1_J204004"), """", """""") & """", "")      '"J2070" ‵J204004‵ As tb1_J204004" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204404")) * 10000) / 10000).ToString("0.0000")  '"J2074" ‵J204404‵ As tb1_J204404" 
                    strOUT = strOUT & "," & myReader("tb1_J204104")    '"J2071" ‵J204104‵ As tb1_J204104" 
                    strOUT = strOUT & "," & myReader("tb1_J204504")    '"J2075" ‵J204504‵ As tb1_J204504" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204005") <> "", """" & Replace(myReader("tb1_J204005"), """", """""") & """", "")      '"J2080" ‵J204005‵ As tb1_J204005" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204405")) * 10000) / 10000).ToString("0.0000")  '"J2084" ‵J204405‵ As tb1_J204405" 
                    strOUT = strOUT & "," & myReader("tb1_J204105")    '"J2081" ‵J204105‵ As tb1_J204105" 
                    strOUT = strOUT & "," & myReader("tb1_J204505")    '"J2085" ‵J204505‵ As tb1_J204505" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204006") <> "", """" & Replace(myReader("tb1_J204006"), """", """""") & """", "")      '"J2090" ‵J204006‵ As tb1_J204006" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204406")) * 10000) / 10000).ToString("0.0000")  '"J2094" ‵J204406‵ As tb1_J204406" 
                    strOUT = strOUT & "," & myReader("tb1_J204106")    '"J2091" ‵J204106‵ As tb1_J204106" 
                    strOUT = strOUT & "," & myReader("tb1_J204506")    '"J2095" ‵J204506‵ As tb1_J204506" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204007") <> "", """" & Replace(myReader("tb1_J204007"), """", """""") & """", "")      '"J2100" ‵J204007‵ As tb1_J204007" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204407")) * 10000) / 10000).ToString("0.0000")  '"J2104" ‵J204407‵ As tb1_J204407" 
                    strOUT = strOUT & "," & myReader("tb1_J204107")   '"J2101" ‵J204107‵ As tb1_J204107" 
                    strOUT = strOUT & "," & myReader("tb1_J204507")    '"J2105" ‵J204507‵ As tb1_J204507" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204008") <> "", """" & Replace(myReader("tb1_J204008"), """", """""") & """", "")      '"J2110" ‵J204008‵ As tb1_J204008" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204408")) * 10000) / 10000).ToString("0.0000")   '"J2114" ‵J204408‵ As tb1_J204408" 
                    strOUT = strOUT & "," & myReader("tb1_J204108")    '"J2111" ‵J204108‵ As tb1_J204108" 
                    strOUT = strOUT & "," & myReader("tb1_J204508")    '"J2115" ‵J204508‵ As tb1_J204508" 
                    strOUT = strOUT & "," & If(myReader("tb1_J204009") <> "", """" & Replace(myReader("tb1_J204009"), """", """""") & """", "")      '"J2120" ‵J204009‵ As tb1_J204009" 
                    strOUT = strOUT & "," & (Fix(Decimal.Parse(myReader("tb1_J204409")) * 10000) / 10000).ToString("0.0000")  '"J2124" ‵J204409‵ As tb1_J204409" 
                    strOUT = strOUT & "," & myReader("tb1_J204109")   '"J2121" ‵J204109‵ As tb1_J204109" 
                    strOUT = strOUT & "," & myReader("tb1_J204509")    '"J2125" ‵J204509‵ As tb1_J204509" 
                    strOUT = strOUT & "," & myReader("tb1_J2201")       '"J2201" ‵J2201‵ As tb1_J2201" 備考
                    strOUT = strOUT & "," & myReader("tb1_J2205")       '"J2205" ‵J2205‵ As tb1_J2205" 開始年月

                    myWriter.WriteLine(CNM_CUT(strOUT))
                    ' Only data rows are counted; the header line is not.
                    wRECCNT += 1
                End While
            End If
            myWriter.Close()
            bolFileOpen = False
        Catch ex As Exception
            ' The error is rethrown with the method name prefixed and the original kept as the
            ' inner exception. On failure the caller gets an exception rather than a False return.
            Throw New Exception("JY060114ZCV " & ex.Message, ex)
        Finally
            If bolFileOpen = True Then
                myWriter.Close()
            End If
            ' Finally runs even when the export fails. A file with no data rows, only the header,
            ' is deleted. Otherwise the rows written so far, including rows written before a
            ' failure, are added to JISCNT.
            If wRECCNT = 0 And System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH) Else JISCNT += wRECCNT 'データ無時ファイル削除
            If Not myReader Is Nothing Then myReader.Dispose()
        End Try
        JY060114ZCV = True
    End Function
#End Region
#End Region
End Class
