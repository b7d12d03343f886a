' Exports summary rows for one fiscal year and one prefecture code as comma-separated lines
' encoded in code page 932, with one method per record type. Each method builds a SELECT on the
' HCD=999 rows of JISY0933公 or JISY0823公 and reads it through dbj.ExecuteSql2. Each line starts
' with a key made of the four-digit year, the two-digit TCD, "9" and a record code, and is written
' through CNM_CUT. The methods share the class fields OUTCNT, reset at the start of each call to
' count its lines, and JISCNT, which each Finally block raises by OUTCNT so it totals output
' across calls. J07034公FD15 to FD20 append to pPATH, while J07035公FD01 truncates it and deletes it
' again if it wrote no line.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
#Region "帳票出力"

#Region "JIS21-3-1-4(8)"

    ''' <summary>
    ''' JIS21-3-1-4(8)
    '''【２】－（１５）＜＜65歳以上人口、0～14人口＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07034公FD15(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader, writer and flags are declared before the Try because the Finally block needs
        ' them; dr starts as Nothing so the disposal check there still works if the query itself
        ' throws.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        ' blnStreamFlg is True only while the writer is open and has not yet been closed inside
        ' the Try, telling Finally whether it must close it.
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        ' Named text holders for the eight values; each receives a Val result, so a column value
        ' of 1200 is written as "1200" with no padding.
        Dim wk小計_0歳から14歳計小学校区別_男 As String
        Dim wk小計_0歳から14歳計小学校区別_女 As String
        Dim wk小計_15歳から64歳計小学校区別_男 As String
        Dim wk小計_15歳から64歳計小学校区別_女 As String
        Dim wk小計_65歳以上計小学校区別_男 As String
        Dim wk小計_65歳以上計小学校区別_女 As String
        Dim 年間出生児数_総数男 As String
        Dim 年間出生児数_総数女 As String
        Dim 死亡者数_総数男 As String
        Dim 死亡者数_総数女 As String

        ' The WHERE clause doubles any single quote in the year so it stays one SQL literal, and
        ' reduces the prefecture code with Val, so "13" and "013" both select TCD=13 and
        ' non-numeric text gives TCD=0.
        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ",tb1.J0145 As tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 As tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 As tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 As tb1_J0148"
        strSQL = strSQL & ",tb1.J0149 As tb1_J0149"
        strSQL = strSQL & " from JISY0933公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        ' Set to False here but replaced by True at the end, so failures reach the caller as
        ' exceptions rather than as a False result.
        J07034公FD15 = False

        ' Code page 932 is Shift-JIS; the append argument True keeps any existing content of pPATH
        ' and creates the file if it is absent.
        enc = Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so a path that cannot be opened throws to the
        ' caller without the method-name prefix and without the Finally cleanup.
        stw = New StreamWriter(pPATH, True, enc)

        blnStreamFlg = True
        ' With blnDelFlg True, the empty-output delete in Finally cannot fire for this method.
        blnDelFlg = True
        Try
            ' OUTCNT is a class field shared by all these exports; resetting it here means Finally
            ' adds only this call's line count to JISCNT.
            OUTCNT = 0

            ' ExecuteSql2 on dbj supplies the OdbcDataReader that Finally disposes.
            dr = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped and OUTCNT stays 0, but the file opened above
            ' remains, empty if it was new.
            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    ' NENDO must be a value DateTime.Parse accepts; only its year is kept, as four
                    ' digits, and an unparsable value raises an exception that is rethrown with
                    ' the method name.
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' TCD is reduced with Val and padded to two digits, so 1 becomes "01" and 13
                    ' stays "13".
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    ' The fixed "9" and record code "15" complete the key, so for TCD 1 the line
                    ' starts with the year followed by "01915".
                    Dim wCLCD1 As String = "9"
                    Dim wCLCD2 As String = "15"

                    Dim wkJIS21_3_1_4_2 As String
                    Dim wkJIS21_3_1_4_3 As String
                    Dim wkJIS21_3_1_4_4 As String
                    Dim wkJIS21_3_1_4_5 As String
                    Dim wkJIS21_3_1_4_6 As String
                    Dim wkJIS21_3_1_4_7 As String
                    Dim wkJIS21_3_1_4_8 As String
                    Dim wkJIS21_3_1_4_9 As String

                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    ' Val returns a Double; storing it in a String keeps its text, so "0042"
                    ' becomes "42" and text that does not start with a number becomes "0".
                    wkJIS21_3_1_4_2 = Val(dr("tb1_J0141"))
                    wkJIS21_3_1_4_3 = Val(dr("tb1_J0142"))
                    wkJIS21_3_1_4_4 = Val(dr("tb1_J0143"))
                    wkJIS21_3_1_4_5 = Val(dr("tb1_J0145"))
                    wkJIS21_3_1_4_6 = Val(dr("tb1_J0146"))
                    wkJIS21_3_1_4_7 = Val(dr("tb1_J0147"))
                    wkJIS21_3_1_4_8 = Val(dr("tb1_J0148"))
                    wkJIS21_3_1_4_9 = Val(dr("tb1_J0149"))


                    wk小計_0歳から14歳計小学校区別_男 = wkJIS21_3_1_4_2
                    wk小計_0歳から14歳計小学校区別_女 = wkJIS21_3_1_4_3
                    wk小計_15歳から64歳計小学校区別_男 = wkJIS21_3_1_4_4
                    wk小計_15歳から64歳計小学校区別_女 = wkJIS21_3_1_4_5
                    wk小計_65歳以上計小学校区別_男 = wkJIS21_3_1_4_6
                    wk小計_65歳以上計小学校区別_女 = wkJIS21_3_1_4_7
                    年間出生児数_総数男 = wkJIS21_3_1_4_8
                    年間出生児数_総数女 = wkJIS21_3_1_4_9

                    ' Fields follow the SELECT order (J0141 to J0149 without J0144), each preceded
                    ' by a comma, giving the key plus eight values.
                    strLINE = strLINE & "," & wk小計_0歳から14歳計小学校区別_男   '''''0歳から14歳計小学校区別_男
                    strLINE = strLINE & "," & wk小計_0歳から14歳計小学校区別_女   '''''0歳から14歳計小学校区別_女
                    strLINE = strLINE & "," & wk小計_15歳から64歳計小学校区別_男   '''''15歳から64歳計小学校区別_男
                    strLINE = strLINE & "," & wk小計_15歳から64歳計小学校区別_女   '''''15歳から64歳計小学校区別_女
                    strLINE = strLINE & "," & wk小計_65歳以上計小学校区別_男   '''''65歳以上計小学校区別_男
                    strLINE = strLINE & "," & wk小計_65歳以上計小学校区別_女   '''''65歳以上計小学校区別_女
                    strLINE = strLINE & "," & 年間出生児数_総数男   '''''年間出生児数_総数男
                    strLINE = strLINE & "," & 年間出生児数_総数女   '''''年間出生児数_総数女

                    ' The whole line passes through CNM_CUT before it is written, and only then is
                    ' it counted in OUTCNT.
                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            ' Closing inside the Try flushes the file on success; clearing blnStreamFlg right
            ' after stops Finally from closing it a second time.
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception and its message is prefixed
            ' with the method name; Finally runs before it propagates.
            Throw New Exception("J07034公FD15 " & ex.Message, ex)
        Finally
            ' Only reached with the flag still True when an exception left the writer open.
            If blnStreamFlg = True Then
                stw.Close()
            End If
            ' Because blnDelFlg is True here, the Else branch is always taken, and JISCNT also
            ' grows by lines written before a failure.
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' dr is still Nothing if ExecuteSql2 threw, hence the check before disposing.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown, so a normal return is always True.
        J07034公FD15 = True


    End Function

#End Region
#Region "JIS21-3-1-4(9)"

    ''' <summary>
    ''' JIS21-3-1-4(9)
    '''【２】－（１６）＜＜死亡数＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07034公FD16(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        Dim 死亡者数_総数男 As String
        Dim 死亡者数_総数女 As String

        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 As tb1_J0152"
        strSQL = strSQL & " from JISY0933公 As tb1 "
        ' Same filter as the other exports: the quoted year with doubled quotes, TCD reduced with
        ' Val, and HCD=999.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07034公FD16 = False

        enc = Encoding.GetEncoding(932)
        ' Append mode means a repeated run adds its lines again after those already in the file
        ' rather than replacing them.
        stw = New StreamWriter(pPATH, True, enc)

        blnStreamFlg = True
        ' Disables the empty-output delete in Finally, so a run with no matching rows leaves the
        ' file in place.
        blnDelFlg = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wCLCD1 As String = "9"
                    ' Record code "16" follows the fixed "9"; for TCD 47 the key is the year
                    ' followed by "47916".
                    Dim wCLCD2 As String = "16"

                    Dim wkJIS21_3_1_4_10 As String
                    Dim wkJIS21_3_1_4_11 As String

                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    ' Only J0151 and J0152 are read, each reduced to a number with Val.
                    wkJIS21_3_1_4_10 = Val(dr("tb1_J0151"))
                    wkJIS21_3_1_4_11 = Val(dr("tb1_J0152"))


                    死亡者数_総数男 = wkJIS21_3_1_4_10
                    死亡者数_総数女 = wkJIS21_3_1_4_11

                    strLINE = strLINE & "," & 死亡者数_総数男   '''''死亡者数_総数男
                    strLINE = strLINE & "," & 死亡者数_総数女   '''''死亡者数_総数女

                    ' Each line is the key plus two comma-separated values before CNM_CUT.
                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            Throw New Exception("J07034公FD16 " & ex.Message, ex)
        Finally
            If blnStreamFlg = True Then
                stw.Close()
            End If
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT grows by OUTCNT here even when the call failed after writing some lines.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        J07034公FD16 = True


    End Function


#End Region
#Region "JIS21-3-1-4(10)"

    ''' <summary>
    ''' JIS21-3-1-4(10)
    '''【２】－（１７）＜＜転入者数_一般市・区町村＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07034公FD17(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        Dim 転入者数_一般市区町村_総数男 As String
        Dim 転入者数_一般市区町村_総数女 As String
        Dim 転入者数_一般市区町村_一般市男 As String
        Dim 転入者数_一般市区町村_一般市女 As String
        Dim 転入者数_一般市区町村_特別区男 As String
        Dim 転入者数_一般市区町村_特別区女 As String

        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0161 As tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 As tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 As tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 As tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 As tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 As tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 As tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 As tb1_J0169"
        strSQL = strSQL & " from JISY0933公 As tb1 "
        ' Same year, TCD and HCD=999 filter as the other exports, here selecting eight J016x
        ' columns.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07034公FD17 = False

        enc = Encoding.GetEncoding(932)
        stw = New StreamWriter(pPATH, True, enc)

        blnStreamFlg = True
        blnDelFlg = True
        Try
            ' Because OUTCNT is reset, JISCNT receives only this call's count and not leftovers
            ' from earlier exports.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wCLCD1 As String = "9"
                    ' Record code "17"; for TCD 5 the key is the year followed by "05917".
                    Dim wCLCD2 As String = "17"

                    Dim wkJIS21_3_1_4_12 As String
                    Dim wkJIS21_3_1_4_13 As String
                    Dim wkJIS21_3_1_4_14 As String
                    Dim wkJIS21_3_1_4_15 As String
                    Dim wkJIS21_3_1_4_16 As String
                    Dim wkJIS21_3_1_4_17 As String
                    Dim wkJIS21_3_1_4_18 As String
                    Dim wkJIS21_3_1_4_19 As String


                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    ' All eight values go through Val; the first six also get named holders, while
                    ' J0168 and J0169 stay in their wk variables.
                    wkJIS21_3_1_4_12 = Val(dr("tb1_J0161"))
                    wkJIS21_3_1_4_13 = Val(dr("tb1_J0162"))
                    wkJIS21_3_1_4_14 = Val(dr("tb1_J0163"))
                    wkJIS21_3_1_4_15 = Val(dr("tb1_J0165"))
                    wkJIS21_3_1_4_16 = Val(dr("tb1_J0166"))
                    wkJIS21_3_1_4_17 = Val(dr("tb1_J0167"))
                    wkJIS21_3_1_4_18 = Val(dr("tb1_J0168"))
                    wkJIS21_3_1_4_19 = Val(dr("tb1_J0169"))

                    転入者数_一般市区町村_総数男 = wkJIS21_3_1_4_12
                    転入者数_一般市区町村_総数女 = wkJIS21_3_1_4_13
                    転入者数_一般市区町村_一般市男 = wkJIS21_3_1_4_14
                    転入者数_一般市区町村_一般市女 = wkJIS21_3_1_4_15
                    転入者数_一般市区町村_特別区男 = wkJIS21_3_1_4_16
                    転入者数_一般市区町村_特別区女 = wkJIS21_3_1_4_17

                    strLINE = strLINE & "," & 転入者数_一般市区町村_総数男   '''''転入者数_一般市区町村_総数男
                    strLINE = strLINE & "," & 転入者数_一般市区町村_総数女   '''''転入者数_一般市区町村_総数女
                    strLINE = strLINE & "," & 転入者数_一般市区町村_一般市男   '''''転入者数_一般市区町村_一般市男
                    strLINE = strLINE & "," & 転入者数_一般市区町村_一般市女   '''''転入者数_一般市区町村_一般市女
                    strLINE = strLINE & "," & 転入者数_一般市区町村_特別区男   '''''転入者数_一般市区町村_特別区男
                    strLINE = strLINE & "," & 転入者数_一般市区町村_特別区女   '''''転入者数_一般市区町村_特別区女
                    ' The last two fields come straight from the wk variables, so the line still
                    ' carries eight values in SELECT order.
                    strLINE = strLINE & "," & wkJIS21_3_1_4_18
                    strLINE = strLINE & "," & wkJIS21_3_1_4_19

                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            Throw New Exception("J07034公FD17 " & ex.Message, ex)
        Finally
            If blnStreamFlg = True Then
                stw.Close()
            End If
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        J07034公FD17 = True


    End Function


#End Region
#Region "JIS21-3-1-4(11)"

    ''' <summary>
    ''' JIS21-3-1-4(11)
    '''【２】－（１８）＜＜転出者数_一般市・区町村＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07034公FD18(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        Dim 転入者数_一般市区町村_総数男 As String
        Dim 転入者数_一般市区町村_総数女 As String
        Dim 転出者数_一般市区町村_一般市男 As String
        Dim 転出者数_一般市区町村_一般市女 As String
        Dim 転出者数_一般市区町村_特別区男 As String
        Dim 転出者数_一般市区町村_特別区女 As String

        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0171 As tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 As tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 As tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 As tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 As tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 As tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 As tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 As tb1_J0179"
        strSQL = strSQL & " from JISY0933公 As tb1 "
        ' Same filter as the other exports, selecting J0171 to J0179 without J0174.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07034公FD18 = False

        enc = Encoding.GetEncoding(932)
        stw = New StreamWriter(pPATH, True, enc)

        blnStreamFlg = True
        blnDelFlg = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wCLCD1 As String = "9"
                    ' Record code "18"; for TCD 13 the key is the year followed by "13918".
                    Dim wCLCD2 As String = "18"

                    Dim wkJIS21_3_1_4_20 As String
                    Dim wkJIS21_3_1_4_21 As String
                    Dim wkJIS21_3_1_4_22 As String
                    Dim wkJIS21_3_1_4_23 As String
                    Dim wkJIS21_3_1_4_24 As String
                    Dim wkJIS21_3_1_4_25 As String
                    Dim wkJIS21_3_1_4_26 As String
                    Dim wkJIS21_3_1_4_27 As String


                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    ' J0171 and J0172 fill the first two fields, J0173 and J0175 to J0177 the next
                    ' four, and J0178 and J0179 the last two.
                    wkJIS21_3_1_4_20 = Val(dr("tb1_J0171"))
                    wkJIS21_3_1_4_21 = Val(dr("tb1_J0172"))
                    wkJIS21_3_1_4_22 = Val(dr("tb1_J0173"))
                    wkJIS21_3_1_4_23 = Val(dr("tb1_J0175"))
                    wkJIS21_3_1_4_24 = Val(dr("tb1_J0176"))
                    wkJIS21_3_1_4_25 = Val(dr("tb1_J0177"))
                    wkJIS21_3_1_4_26 = Val(dr("tb1_J0178"))
                    wkJIS21_3_1_4_27 = Val(dr("tb1_J0179"))

                    転入者数_一般市区町村_総数男 = wkJIS21_3_1_4_20
                    転入者数_一般市区町村_総数女 = wkJIS21_3_1_4_21

                    転出者数_一般市区町村_一般市男 = wkJIS21_3_1_4_22
                    転出者数_一般市区町村_一般市女 = wkJIS21_3_1_4_23
                    転出者数_一般市区町村_特別区男 = wkJIS21_3_1_4_24
                    転出者数_一般市区町村_特別区女 = wkJIS21_3_1_4_25

                    strLINE = strLINE & "," & 転入者数_一般市区町村_総数男   '''''転入者数_一般市区町村_総数男
                    strLINE = strLINE & "," & 転入者数_一般市区町村_総数女   '''''転入者数_一般市区町村_総数女

                    strLINE = strLINE & "," & 転出者数_一般市区町村_一般市男   '''''転出者数_一般市区町村_一般市男
                    strLINE = strLINE & "," & 転出者数_一般市区町村_一般市女   '''''転出者数_一般市区町村_一般市女
                    strLINE = strLINE & "," & 転出者数_一般市区町村_特別区男   '''''転出者数_一般市区町村_特別区男
                    strLINE = strLINE & "," & 転出者数_一般市区町村_特別区女   '''''転出者数_一般市区町村_特別区女
                    ' The two trailing values are appended from the wk variables directly, keeping
                    ' the SELECT order.
                    strLINE = strLINE & "," & wkJIS21_3_1_4_26
                    strLINE = strLINE & "," & wkJIS21_3_1_4_27


                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            ' Wrapped with this method's name, so the caller can tell which record type failed.
            Throw New Exception("J07034公FD18 " & ex.Message, ex)
        Finally
            If blnStreamFlg = True Then
                stw.Close()
            End If
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        J07034公FD18 = True


    End Function


#End Region
#Region "JIS21-3-1-4(12)"

    ''' <summary>
    ''' JIS21-3-1-4(12)
    '''【２】－（１９）＜＜外国からの転入者数_一般市・区町村＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07034公FD19(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        Dim 転入者数_一般市区町村_外国からの計 As String
        Dim 転入者数_一般市区町村_外国からの計_一般市 As String

        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0181 As tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 As tb1_J0182"
        strSQL = strSQL & " from JISY0933公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07034公FD19 = False

        enc = Encoding.GetEncoding(932)
        stw = New StreamWriter(pPATH, True, enc)

        blnStreamFlg = True
        blnDelFlg = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wCLCD1 As String = "9"
                    ' Record code "19"; the line holds the key and two values from J0181 and
                    ' J0182.
                    Dim wCLCD2 As String = "19"

                    Dim wkJIS21_3_1_4_28 As String
                    Dim wkJIS21_3_1_4_29 As String


                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    ' Both values are reduced with Val, so a stored 0 is written as "0".
                    wkJIS21_3_1_4_28 = Val(dr("tb1_J0181"))
                    wkJIS21_3_1_4_29 = Val(dr("tb1_J0182"))


                    転入者数_一般市区町村_外国からの計 = wkJIS21_3_1_4_28
                    転入者数_一般市区町村_外国からの計_一般市 = wkJIS21_3_1_4_29


                    strLINE = strLINE & "," & 転入者数_一般市区町村_外国からの計   '''''転入者数_一般市区町村_外国からの計
                    strLINE = strLINE & "," & 転入者数_一般市区町村_外国からの計_一般市   '''''転入者数_一般市区町村_外国からの計_一般市

                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            Throw New Exception("J07034公FD19 " & ex.Message, ex)
        Finally
            If blnStreamFlg = True Then
                stw.Close()
            End If
            ' blnDelFlg is True here as well, so an empty result keeps the file and adds 0 to
            ' JISCNT.
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        J07034公FD19 = True


    End Function


#End Region
#Region "JIS21-3-1-4(13)"

    ''' <summary>
    ''' JIS21-3-1-4(13)
    '''【２】－（２０）＜＜自然動態_自然増減数「他」一般市・区町村＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07034公FD20(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        Dim 自然動態_出生 As String
        Dim 自然動態_死亡 As String
        ' The third holder is Object, not String, so the raw column value reaches the line.
        Dim 自然動態_人口の自然増減 As Object

        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0191 As tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 As tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 As tb1_J0193"
        strSQL = strSQL & " from JISY0933公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07034公FD20 = False

        enc = Encoding.GetEncoding(932)
        stw = New StreamWriter(pPATH, True, enc)

        blnStreamFlg = True
        blnDelFlg = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wCLCD1 As String = "9"
                    Dim wCLCD2 As String = "20"

                    Dim wkJIS21_3_1_4_30 As String
                    Dim wkJIS21_3_1_4_31 As String
                    ' Declared as Object to match the holder above and carry J0193 unchanged.
                    Dim wkJIS21_3_1_4_32 As Object


                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    wkJIS21_3_1_4_30 = Val(dr("tb1_J0191"))
                    wkJIS21_3_1_4_31 = Val(dr("tb1_J0192"))
                    ' Unlike J0191 and J0192, J0193 is not passed through Val, so it is not turned
                    ' into a Double and keeps the form the reader returns.
                    wkJIS21_3_1_4_32 = dr("tb1_J0193")


                    自然動態_出生 = wkJIS21_3_1_4_30
                    自然動態_死亡 = wkJIS21_3_1_4_31
                    自然動態_人口の自然増減 = wkJIS21_3_1_4_32


                    strLINE = strLINE & "," & 自然動態_出生   '''''自然動態_出生
                    strLINE = strLINE & "," & 自然動態_死亡   '''''自然動態_死亡
                    ' The & operator turns the Object into text only at this point.
                    strLINE = strLINE & "," & 自然動態_人口の自然増減   '''''自然動態_人口の自然増減

                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            ' Same close-then-clear pattern as the other exports, so Finally closes the writer
            ' only after a failure.
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            Throw New Exception("J07034公FD20 " & ex.Message, ex)
        Finally
            If blnStreamFlg = True Then
                stw.Close()
            End If
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        J07034公FD20 = True


    End Function


#End Region
#Region "JIS21-3-1-5"

    ''' <summary>
    ''' JIS21-3-1-5
    '''【３】－01＜＜住民票世帯数・人口及び住基人口＞＞
    ''' </summary>
    ''' <param name="pPATH"></param>
    ''' <param name="pﾈﾝﾄﾞ"></param>
    ''' <param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07035公FD01(ByVal pPATH As String,
                         ByVal pﾈﾝﾄﾞ As String,
                         ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSG As String = ""
        Dim strLINE As String = ""
        Dim stw As StreamWriter
        Dim enc As Encoding
        Dim blnStreamFlg As Boolean = False
        Dim blnDelFlg As Boolean = False

        Dim 外国人人口 As String

        strSQL = ""
        strSQL = strSQL & "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0001 As tb1_J0001"
        ' This export reads JISY0823公 instead of JISY0933公, with the same year, TCD and HCD=999
        ' filter.
        strSQL = strSQL & " from JISY0823公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD01 = False

        enc = Encoding.GetEncoding(932)
        ' The append argument False truncates pPATH, so any earlier content of the file is
        ' discarded before rows are written.
        stw = New StreamWriter(pPATH, False, enc)

        ' blnDelFlg is never set True in this method, which lets Finally delete the file when no
        ' line was written.
        blnStreamFlg = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows = True Then
                Do While dr.Read()


                    Dim wDATE As Date = dr("tb1_NENDO")
                    Dim wNENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wCLCD1 As String = "9"
                    ' Record code "01" keeps its leading zero as a string literal; for TCD 1 the
                    ' key is the year followed by "01901".
                    Dim wCLCD2 As String = "01"

                    Dim wkJIS21_3_1_5_2 As String


                    strLINE = ""
                    strLINE = strLINE & wNENDO & wTCD & wCLCD1 & wCLCD2

                    ' J0001 is taken without Val and converted to String implicitly; Decimal.Parse
                    ' below needs text that parses under the current culture, or the call fails.
                    wkJIS21_3_1_5_2 = dr("tb1_J0001")


                    外国人人口 = wkJIS21_3_1_5_2


                    ' The format "0.00000000" fixes eight decimal places, so 12.5 is written as
                    ' "12.50000000" and 3 as "3.00000000".
                    strLINE = strLINE & "," & Decimal.Parse(外国人人口).ToString("0.00000000")   '''''外国人人口

                    stw.WriteLine(CNM_CUT(strLINE))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            stw.Close()

            blnStreamFlg = False

        Catch ex As Exception
            Throw New Exception("J07035公FD01 " & ex.Message, ex)
        Finally
            If blnStreamFlg = True Then
                stw.Close()
            End If
            ' With blnDelFlg False, a call that wrote no line deletes the file it just truncated,
            ' whether the result was empty or the first row failed; otherwise OUTCNT is added to
            ' JISCNT.
            If blnDelFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' As in the other exports, a normal return is always True and any failure surfaces as an
        ' exception.
        J07035公FD01 = True


    End Function


#End Region

#End Region
End Class
