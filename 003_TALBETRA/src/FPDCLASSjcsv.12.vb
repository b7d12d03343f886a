' Exports rows of table JISNB for one year and one TCD to a CSV file encoded with code page 932
' (Shift_JIS): first a quoted header row, then one line per matching row. JN0B1CV builds the SQL
' text, writes the header, reads rows through DBJ.ExecuteSql2 and builds each line in the same
' column order as the header, looking up a name in 保険者マスタ through Refer. JISCNT, shared with the
' rest of the partial class, adds up the data rows written across calls. A run that writes no data
' rows deletes its output file.
Option Strict Off
Imports System.Data.Odbc
Imports System.IO
Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' CSV作成
    ''' </summary>
#Region "JN0B1CV CSV作成"
    ''' <summary>
    ''' Selects rows by year pﾈﾝﾄﾞ and TCD, then either one HCD (g選択 = 0) or every HCD whose 保険者マスタ
    ''' row has SEL = 1 (g選択 = 1), and writes them to pPATH, overwriting any existing file. It
    ''' returns True when it finishes and rethrows any failure inside the Try with the prefix
    ''' "JN0B1CV ".
    ''' </summary>
    Function JN0B1CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlcmd As String = ""
        Dim DR As OdbcDataReader = Nothing
        Dim RecData As String = ""
        Dim fl As Boolean = False
        Dim res As Integer = 0
        ' Each column gets a tb1_ alias, and the data loop reads values by those aliases, so
        ' renaming an alias here means changing the matching DR(...) line below.
        sqlcmd = "SELECT "
        sqlcmd = sqlcmd & " tb1.TCD As tb1_TCD"
        sqlcmd = sqlcmd & ",tb1.NENDO As tb1_NENDO"
        sqlcmd = sqlcmd & ",tb1.HCD As tb1_HCD"
        sqlcmd = sqlcmd & ",tb1.J0011 As tb1_J0011"
        sqlcmd = sqlcmd & ",tb1.J0012 As tb1_J0012"
        sqlcmd = sqlcmd & ",tb1.J0013 As tb1_J0013"
        sqlcmd = sqlcmd & ",tb1.J0014 As tb1_J0014"
        sqlcmd = sqlcmd & ",tb1.J0015 As tb1_J0015"
        sqlcmd = sqlcmd & ",tb1.J0021 As tb1_J0021"
        sqlcmd = sqlcmd & ",tb1.J0022 As tb1_J0022"
        sqlcmd = sqlcmd & ",tb1.J0023 As tb1_J0023"
        sqlcmd = sqlcmd & ",tb1.J0024 As tb1_J0024"
        sqlcmd = sqlcmd & ",tb1.J0025 As tb1_J0025"
        sqlcmd = sqlcmd & ",tb1.J0031 As tb1_J0031"
        sqlcmd = sqlcmd & ",tb1.J0032 As tb1_J0032"
        sqlcmd = sqlcmd & ",tb1.J0033 As tb1_J0033"
        sqlcmd = sqlcmd & ",tb1.J0034 As tb1_J0034"
        sqlcmd = sqlcmd & ",tb1.J0035 As tb1_J0035"

        ' The J009x group sits between J003x and J004x, and J010x sits before J008x; the header
        ' and the data loop keep this same order, so all three lists must change together.
        sqlcmd = sqlcmd & ",tb1.J0091 As tb1_J0091"
        sqlcmd = sqlcmd & ",tb1.J0092 As tb1_J0092"
        sqlcmd = sqlcmd & ",tb1.J0093 As tb1_J0093"
        sqlcmd = sqlcmd & ",tb1.J0094 As tb1_J0094"
        sqlcmd = sqlcmd & ",tb1.J0095 As tb1_J0095"

        sqlcmd = sqlcmd & ",tb1.J0041 As tb1_J0041"
        sqlcmd = sqlcmd & ",tb1.J0042 As tb1_J0042"
        sqlcmd = sqlcmd & ",tb1.J0043 As tb1_J0043"
        sqlcmd = sqlcmd & ",tb1.J0044 As tb1_J0044"
        sqlcmd = sqlcmd & ",tb1.J0045 As tb1_J0045"
        sqlcmd = sqlcmd & ",tb1.J0051 As tb1_J0051"
        sqlcmd = sqlcmd & ",tb1.J0052 As tb1_J0052"
        sqlcmd = sqlcmd & ",tb1.J0053 As tb1_J0053"
        sqlcmd = sqlcmd & ",tb1.J0054 As tb1_J0054"
        sqlcmd = sqlcmd & ",tb1.J0055 As tb1_J0055"
        sqlcmd = sqlcmd & ",tb1.J0061 As tb1_J0061"
        sqlcmd = sqlcmd & ",tb1.J0062 As tb1_J0062"
        sqlcmd = sqlcmd & ",tb1.J0063 As tb1_J0063"
        sqlcmd = sqlcmd & ",tb1.J0064 As tb1_J0064"
        sqlcmd = sqlcmd & ",tb1.J0065 As tb1_J0065"
        sqlcmd = sqlcmd & ",tb1.J0071 As tb1_J0071"
        sqlcmd = sqlcmd & ",tb1.J0072 As tb1_J0072"
        sqlcmd = sqlcmd & ",tb1.J0073 As tb1_J0073"
        sqlcmd = sqlcmd & ",tb1.J0074 As tb1_J0074"
        sqlcmd = sqlcmd & ",tb1.J0075 As tb1_J0075"
        sqlcmd = sqlcmd & ",tb1.J0101 As tb1_J0101"
        sqlcmd = sqlcmd & ",tb1.J0102 As tb1_J0102"
        sqlcmd = sqlcmd & ",tb1.J0103 As tb1_J0103"
        sqlcmd = sqlcmd & ",tb1.J0104 As tb1_J0104"
        sqlcmd = sqlcmd & ",tb1.J0105 As tb1_J0105"

        sqlcmd = sqlcmd & ",tb1.J0081 As tb1_J0081"
        sqlcmd = sqlcmd & ",tb1.J0082 As tb1_J0082"
        sqlcmd = sqlcmd & ",tb1.J0083 As tb1_J0083"
        sqlcmd = sqlcmd & ",tb1.J0084 As tb1_J0084"
        sqlcmd = sqlcmd & ",tb1.J0085 As tb1_J0085"

        sqlcmd = sqlcmd & " from JISNB As tb1 "
        ' The year is quoted with single quotes doubled, while both numbers pass through Val, so
        ' "13" gives 13 and "" or non-numeric text gives 0. g選択 is written into the SQL as a
        ' literal, so 0 yields "…and 0=0" (true) in the first branch and "…=1 and 0=1" (false) in
        ' the second. Any value other than 0 or 1 matches no row. The range 001 to 887 is numeric,
        ' so it means 1 to 887.
        sqlcmd = sqlcmd & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & _
                                                                 " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and " & g選択 & "=0" & ") or " & _
                                                                 " ((select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD" & ")" & "=1  and " & g選択 & "=1" & ")" & ")" & _
                                                                 " and tb1.HCD between 001 and 887 "
        ' Rows come out by year and then by insurer number, which sets the line order in the file.
        sqlcmd = sqlcmd & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        JN0B1CV = False
        ' Code page 932 is Shift_JIS, so the Japanese header text and the names are written in
        ' that encoding.
        Dim contents As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is replaced; this line runs before the
        ' Try, so a failure to open the file is not wrapped.
        Dim swJIS As New System.IO.StreamWriter(pPATH, False, contents)
        ' fl stays True until the normal Close below, so Finally closes the writer only when the
        ' Try did not reach that Close.
        fl = True
        Try
            RecData = ""
            ' The header has 53 quoted fields: 年度, 保険者番号 and 保険者名, followed by 50 J-column names
            ' that must stay in step with the fields appended in the data loop.
            RecData = RecData & """" & "年度" & """"
            RecData = RecData & "," & """" & "保険者番号" & """"
            RecData = RecData & "," & """" & "保険者名" & """"
            RecData = RecData & "," & """" & "J0011" & """"
            RecData = RecData & "," & """" & "J0012" & """"
            RecData = RecData & "," & """" & "J0013" & """"
            RecData = RecData & "," & """" & "J0014" & """"
            RecData = RecData & "," & """" & "J0015" & """"
            RecData = RecData & "," & """" & "J0021" & """"
            RecData = RecData & "," & """" & "J0022" & """"
            RecData = RecData & "," & """" & "J0023" & """"
            RecData = RecData & "," & """" & "J0024" & """"
            RecData = RecData & "," & """" & "J0025" & """"
            RecData = RecData & "," & """" & "J0031" & """"
            RecData = RecData & "," & """" & "J0032" & """"
            RecData = RecData & "," & """" & "J0033" & """"
            RecData = RecData & "," & """" & "J0034" & """"
            RecData = RecData & "," & """" & "J0035" & """"

            RecData = RecData & "," & """" & "J0091" & """"
            RecData = RecData & "," & """" & "J0092" & """"
            RecData = RecData & "," & """" & "J0093" & """"
            RecData = RecData & "," & """" & "J0094" & """"
            RecData = RecData & "," & """" & "J0095" & """"

            RecData = RecData & "," & """" & "J0041" & """"
            RecData = RecData & "," & """" & "J0042" & """"
            RecData = RecData & "," & """" & "J0043" & """"
            RecData = RecData & "," & """" & "J0044" & """"
            RecData = RecData & "," & """" & "J0045" & """"
            RecData = RecData & "," & """" & "J0051" & """"
            RecData = RecData & "," & """" & "J0052" & """"
            RecData = RecData & "," & """" & "J0053" & """"
            RecData = RecData & "," & """" & "J0054" & """"
            RecData = RecData & "," & """" & "J0055" & """"
            RecData = RecData & "," & """" & "J0061" & """"
            RecData = RecData & "," & """" & "J0062" & """"
            RecData = RecData & "," & """" & "J0063" & """"
            RecData = RecData & "," & """" & "J0064" & """"
            RecData = RecData & "," & """" & "J0065" & """"
            RecData = RecData & "," & """" & "J0071" & """"
            RecData = RecData & "," & """" & "J0072" & """"
            RecData = RecData & "," & """" & "J0073" & """"
            RecData = RecData & "," & """" & "J0074" & """"
            RecData = RecData & "," & """" & "J0075" & """"
            RecData = RecData & "," & """" & "J0101" & """"
            RecData = RecData & "," & """" & "J0102" & """"
            RecData = RecData & "," & """" & "J0103" & """"
            RecData = RecData & "," & """" & "J0104" & """"
            RecData = RecData & "," & """" & "J0105" & """"

            RecData = RecData & "," & """" & "J0081" & """"
            RecData = RecData & "," & """" & "J0082" & """"
            RecData = RecData & "," & """" & "J0083" & """"
            RecData = RecData & "," & """" & "J0084" & """"
            RecData = RecData & "," & """" & "J0085" & """"
            swJIS.WriteLine(RecData)

            'SQL実行
            DR = DBJ.ExecuteSql2(sqlcmd, -1)
            ' With no rows the loop is skipped, res stays 0 and Finally deletes the header-only
            ' file.
            If DR.HasRows Then
                '行ループ
                Do While DR.Read
                    RecData = ""
                    ' GetWareki2 turns the stored year into the display form given by "ggJJ年度",
                    ' and the result is wrapped in double quotes.
                    RecData = RecData & """" & GetWareki2(DR("tb1_NENDO"), "ggJJ年度") & """"     '年度
                    ' The insurer number is zero-padded to three digits, for example 5 becomes
                    ' "005", and is left unquoted.
                    RecData = RecData & "," & Val(DR("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD/HCD condition, once to test for an
                    ' empty name and once to fetch it. A non-empty name is quoted with its inner
                    ' double quotes doubled (a"b becomes "a""b"), and an empty result leaves the
                    ' field blank.
                    RecData = RecData & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")), """", """""") & """", "")
                    ' The J values are appended unquoted, as whatever text the reader's values
                    ' produce when concatenated.
                    RecData = RecData & "," & DR("tb1_J0011")
                    RecData = RecData & "," & DR("tb1_J0012")
                    RecData = RecData & "," & DR("tb1_J0013")
                    RecData = RecData & "," & DR("tb1_J0014")
                    RecData = RecData & "," & DR("tb1_J0015")
                    RecData = RecData & "," & DR("tb1_J0021")
                    RecData = RecData & "," & DR("tb1_J0022")
                    RecData = RecData & "," & DR("tb1_J0023")
                    RecData = RecData & "," & DR("tb1_J0024")
                    RecData = RecData & "," & DR("tb1_J0025")
                    RecData = RecData & "," & DR("tb1_J0031")
                    RecData = RecData & "," & DR("tb1_J0032")
                    RecData = RecData & "," & DR("tb1_J0033")
                    RecData = RecData & "," & DR("tb1_J0034")
                    RecData = RecData & "," & DR("tb1_J0035")

                    RecData = RecData & "," & DR("tb1_J0091")
                    RecData = RecData & "," & DR("tb1_J0092")
                    RecData = RecData & "," & DR("tb1_J0093")
                    RecData = RecData & "," & DR("tb1_J0094")
                    RecData = RecData & "," & DR("tb1_J0095")

                    RecData = RecData & "," & DR("tb1_J0041")
                    RecData = RecData & "," & DR("tb1_J0042")
                    RecData = RecData & "," & DR("tb1_J0043")
                    RecData = RecData & "," & DR("tb1_J0044")
                    RecData = RecData & "," & DR("tb1_J0045")
                    RecData = RecData & "," & DR("tb1_J0051")
                    RecData = RecData & "," & DR("tb1_J0052")
                    RecData = RecData & "," & DR("tb1_J0053")
                    RecData = RecData & "," & DR("tb1_J0054")
                    RecData = RecData & "," & DR("tb1_J0055")
                    RecData = RecData & "," & DR("tb1_J0061")
                    RecData = RecData & "," & DR("tb1_J0062")
                    RecData = RecData & "," & DR("tb1_J0063")
                    RecData = RecData & "," & DR("tb1_J0064")
                    RecData = RecData & "," & DR("tb1_J0065")
                    RecData = RecData & "," & DR("tb1_J0071")
                    RecData = RecData & "," & DR("tb1_J0072")
                    RecData = RecData & "," & DR("tb1_J0073")
                    RecData = RecData & "," & DR("tb1_J0074")
                    RecData = RecData & "," & DR("tb1_J0075")
                    RecData = RecData & "," & DR("tb1_J0101")
                    RecData = RecData & "," & DR("tb1_J0102")
                    RecData = RecData & "," & DR("tb1_J0103")
                    RecData = RecData & "," & DR("tb1_J0104")
                    RecData = RecData & "," & DR("tb1_J0105")

                    RecData = RecData & "," & DR("tb1_J0081")
                    RecData = RecData & "," & DR("tb1_J0082")
                    RecData = RecData & "," & DR("tb1_J0083")
                    RecData = RecData & "," & DR("tb1_J0084")
                    RecData = RecData & "," & DR("tb1_J0085")

                    ' The finished line goes through CNM_CUT before it is written; the header line
                    ' is written without it.
                    swJIS.WriteLine(CNM_CUT(RecData))
                    ' res counts written data lines and decides, in Finally, whether the file is
                    ' kept and JISCNT is increased.
                    res = res + 1
                Loop
            End If
            swJIS.Close()
            fl = False
        Catch ex As Exception
            ' The original exception is kept as InnerException, and Finally still runs before the
            ' new exception leaves the function.
            Throw New Exception("JN0B1CV " & ex.Message, ex)
        Finally
            If fl = True Then
                swJIS.Close()
            End If
            ' The file is deleted only when no data line was written, which includes a failure
            ' right after the header. A failure after some lines keeps the partial file and still
            ' adds those lines to JISCNT.
            If res = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + res
            End If
            ' The reader is disposed on success and on failure, whenever ExecuteSql2 has returned
            ' one.
            If Not DR Is Nothing Then
                DR.Dispose()
            End If
        End Try
        ' This line is reached only when no exception escaped, so the function either returns True
        ' or throws; the earlier False is never returned.
        JN0B1CV = True
    End Function
#End Region

End Class
