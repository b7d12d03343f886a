' Exports one year's JISY1011 records to a CSV file, as part of the partial class FPDCLASSjcsv,
' through the single function JY090122CV. The function builds one SQL query and opens the output
' file in overwrite mode. It writes a fixed header, then streams rows from DBJ.ExecuteSql2,
' formats each row and passes it through CNM_CUT before writing it. Each row's name column comes
' from Refer calls against 保険者マスタ. The Finally block closes the file, deletes it when no data rows
' were written, and otherwise adds the row count to JISCNT.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Web

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True whenever it finishes, so callers learn of failure only through the rethrown
    ''' exception. The parameters pﾈﾝﾄﾞ, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ filter the query. g選択 picks
    ''' which HCD filter applies.
    ''' </summary>
    Public Function JY090122CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim reader As OdbcDataReader = Nothing
        Dim stSQL As String = ""
        Dim tmp As String = ""
        ' Is True only while the writer is open and not yet closed in the Try body, so that the
        ' Finally block closes it exactly once.
        Dim f As Boolean = False
        ' Counts the data rows written. Zero means the file is deleted, and any other value is
        ' added to JISCNT.
        Dim JC As Integer = 0

        ' Each column is aliased with a tb1_ prefix, and the loop below reads the values back by
        ' those alias names. A renamed alias must therefore be changed in both places.
        stSQL = "SELECT "
        stSQL &= " tb1.TCD As tb1_TCD"
        stSQL &= ",tb1.NENDO As tb1_NENDO"
        stSQL &= ",tb1.HCD As tb1_HCD"
        stSQL &= ",tb1.J0211 As tb1_J0211"
        stSQL &= ",tb1.J0212 As tb1_J0212"
        stSQL &= ",tb1.J0213 As tb1_J0213"
        stSQL &= ",tb1.J0214 As tb1_J0214"
        stSQL &= ",tb1.J0221 As tb1_J0221"
        stSQL &= ",tb1.J0222 As tb1_J0222"
        stSQL &= ",tb1.J0223 As tb1_J0223"
        stSQL &= ",tb1.J0224 As tb1_J0224"
        stSQL &= ",tb1.J0231 As tb1_J0231"
        stSQL &= ",tb1.J0232 As tb1_J0232"
        stSQL &= ",tb1.J0233 As tb1_J0233"
        stSQL &= ",tb1.J0234 As tb1_J0234"
        stSQL &= ",tb1.J0241 As tb1_J0241"
        stSQL &= ",tb1.J0242 As tb1_J0242"
        stSQL &= ",tb1.J0243 As tb1_J0243"
        stSQL &= ",tb1.J0244 As tb1_J0244"
        stSQL &= ",tb1.J0251 As tb1_J0251"
        stSQL &= ",tb1.J0252 As tb1_J0252"
        stSQL &= ",tb1.J0253 As tb1_J0253"
        stSQL &= ",tb1.J0254 As tb1_J0254"
        stSQL &= ",tb1.J0311 As tb1_J0311"
        stSQL &= ",tb1.J0312 As tb1_J0312"
        stSQL &= ",tb1.J0313 As tb1_J0313"
        stSQL &= ",tb1.J0314 As tb1_J0314"
        stSQL &= ",tb1.J0321 As tb1_J0321"
        stSQL &= ",tb1.J0322 As tb1_J0322"
        stSQL &= ",tb1.J0323 As tb1_J0323"
        stSQL &= ",tb1.J0324 As tb1_J0324"
        stSQL &= ",tb1.J0331 As tb1_J0331"
        stSQL &= ",tb1.J0332 As tb1_J0332"
        stSQL &= ",tb1.J0333 As tb1_J0333"
        stSQL &= ",tb1.J0334 As tb1_J0334"
        stSQL &= ",tb1.J0341 As tb1_J0341"
        stSQL &= ",tb1.J0342 As tb1_J0342"
        stSQL &= ",tb1.J0343 As tb1_J0343"
        stSQL &= ",tb1.J0344 As tb1_J0344"
        stSQL &= ",tb1.J0351 As tb1_J0351"
        stSQL &= ",tb1.J0352 As tb1_J0352"
        stSQL &= ",tb1.J0353 As tb1_J0353"
        stSQL &= ",tb1.J0354 As tb1_J0354"
        stSQL &= ",tb1.J0511 As tb1_J0511"
        stSQL &= ",tb1.J0512 As tb1_J0512"
        stSQL &= ",tb1.J0513 As tb1_J0513"
        stSQL &= ",tb1.J0514 As tb1_J0514"
        stSQL &= ",tb1.J0521 As tb1_J0521"
        stSQL &= ",tb1.J0522 As tb1_J0522"
        stSQL &= ",tb1.J0523 As tb1_J0523"
        stSQL &= ",tb1.J0524 As tb1_J0524"
        stSQL &= ",tb1.J0531 As tb1_J0531"
        stSQL &= ",tb1.J0532 As tb1_J0532"
        stSQL &= ",tb1.J0533 As tb1_J0533"
        stSQL &= ",tb1.J0534 As tb1_J0534"
        stSQL &= ",tb1.J0541 As tb1_J0541"
        stSQL &= ",tb1.J0542 As tb1_J0542"
        stSQL &= ",tb1.J0543 As tb1_J0543"
        stSQL &= ",tb1.J0544 As tb1_J0544"
        stSQL &= ",tb1.J0551 As tb1_J0551"
        stSQL &= ",tb1.J0552 As tb1_J0552"
        stSQL &= ",tb1.J0553 As tb1_J0553"
        stSQL &= ",tb1.J0554 As tb1_J0554"
        stSQL &= " from JISY1011 As tb1 "
        ' The year is quoted with embedded apostrophes doubled. Both codes go through Val, so text
        ' such as "12abc" becomes 12 and non-numeric text becomes 0. With g選択=0 only the single
        ' HCD given is kept. With g選択=1, every HCD whose 保険者マスタ row has SEL=1 is kept. Any other
        ' g選択 value satisfies neither branch, so no rows are returned and the file is deleted.
        stSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
               " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
               " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
               " and  " & g選択 & "=0 or " &
               " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 " &
               " and  " & g選択 & "=1))" &
               " and tb1.HCD between 300 and 887 " &
               " and  tb1.DIV=03 "
        ' Orders the rows by year and then by HCD, which is the order they appear in the CSV.
        stSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        f = False

        'CSVファイルに書き込むときに使うEncoding
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        '書き込むファイルが既に存在している場合は、上書きする
        Dim writer As New IO.StreamWriter(pPATH, False, enc)

        ' Set right after the writer is created, so an exception anywhere in the Try still reaches
        ' the close in Finally.
        f = True
        Try
            'ヘッダー
            tmp = ""
            ' The header has three quoted labels followed by sixty J column names. They must stay
            ' in the same order as the values appended per row, or the columns will shift.
            tmp &= """年度"""
            tmp &= ",""保険者番号"""
            tmp &= ",""保険者名"""
            tmp &= ",""J0211"""
            tmp &= ",""J0212"""
            tmp &= ",""J0213"""
            tmp &= ",""J0214"""
            tmp &= ",""J0221"""
            tmp &= ",""J0222"""
            tmp &= ",""J0223"""
            tmp &= ",""J0224"""
            tmp &= ",""J0231"""
            tmp &= ",""J0232"""
            tmp &= ",""J0233"""
            tmp &= ",""J0234"""
            tmp &= ",""J0241"""
            tmp &= ",""J0242"""
            tmp &= ",""J0243"""
            tmp &= ",""J0244"""
            tmp &= ",""J0251"""
            tmp &= ",""J0252"""
            tmp &= ",""J0253"""
            tmp &= ",""J0254"""
            tmp &= ",""J0311"""
            tmp &= ",""J0312"""
            tmp &= ",""J0313"""
            tmp &= ",""J0314"""
            tmp &= ",""J0321"""
            tmp &= ",""J0322"""
            tmp &= ",""J0323"""
            tmp &= ",""J0324"""
            tmp &= ",""J0331"""
            tmp &= ",""J0332"""
            tmp &= ",""J0333"""
            tmp &= ",""J0334"""
            tmp &= ",""J0341"""
            tmp &= ",""J0342"""
            tmp &= ",""J0343"""
            tmp &= ",""J0344"""
            tmp &= ",""J0351"""
            tmp &= ",""J0352"""
            tmp &= ",""J0353"""
            tmp &= ",""J0354"""
            tmp &= ",""J0511"""
            tmp &= ",""J0512"""
            tmp &= ",""J0513"""
            tmp &= ",""J0514"""
            tmp &= ",""J0521"""
            tmp &= ",""J0522"""
            tmp &= ",""J0523"""
            tmp &= ",""J0524"""
            tmp &= ",""J0531"""
            tmp &= ",""J0532"""
            tmp &= ",""J0533"""
            tmp &= ",""J0534"""
            tmp &= ",""J0541"""
            tmp &= ",""J0542"""
            tmp &= ",""J0543"""
            tmp &= ",""J0544"""
            tmp &= ",""J0551"""
            tmp &= ",""J0552"""
            tmp &= ",""J0553"""
            tmp &= ",""J0554"""
            writer.WriteLine(tmp)

            ' The query runs only after the header is written, so a query failure still leaves a
            ' header-only file. The Finally block then deletes that file because JC is still zero.
            reader = DBJ.ExecuteSql2(stSQL, -1)
            If reader.HasRows Then
                Do While reader.Read
                    tmp = ""
                    ' The year is converted to a Japanese era string with the format ggJJ年度 and
                    ' wrapped in double quotes.
                    tmp &= """" & GetWareki2(reader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns the HCD into a number and pads it to three digits, so 5 would
                    ' become "005". The query's 300 to 887 range already yields three digits.
                    tmp &= "," & Val(reader("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same condition, once to test for an empty
                    ' result and once to use it. A non-empty name is quoted, with each embedded
                    ' double quote doubled for CSV. An empty name leaves the field blank.
                    tmp &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & reader("tb1_TCD") & " AND " & "HCD" & "=" & reader("tb1_HCD")), """", """""") & """", "")
                    ' Plain J columns are appended as the reader returns them, with no quoting or
                    ' number formatting.
                    tmp &= "," & reader("tb1_J0211")
                    tmp &= "," & reader("tb1_J0212")
                    tmp &= "," & reader("tb1_J0213")
                    tmp &= "," & reader("tb1_J0214")
                    tmp &= "," & reader("tb1_J0221")
                    tmp &= "," & reader("tb1_J0222")
                    tmp &= "," & reader("tb1_J0223")
                    tmp &= "," & reader("tb1_J0224")
                    tmp &= "," & reader("tb1_J0231")
                    tmp &= "," & reader("tb1_J0232")
                    tmp &= "," & reader("tb1_J0233")
                    tmp &= "," & reader("tb1_J0234")
                    ' J0241 to J0244 are truncated toward zero to eight decimals rather than
                    ' rounded. For 0.123456789, multiplying by 100000000 gives 12345678.9. Fix
                    ' gives 12345678, and dividing back and formatting gives "0.12345678". For
                    ' -0.123456789 the result is "-0.12345678".
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0241")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0242")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0243")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0244")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & reader("tb1_J0251")
                    tmp &= "," & reader("tb1_J0252")
                    tmp &= "," & reader("tb1_J0253")
                    tmp &= "," & reader("tb1_J0254")
                    tmp &= "," & reader("tb1_J0311")
                    tmp &= "," & reader("tb1_J0312")
                    tmp &= "," & reader("tb1_J0313")
                    tmp &= "," & reader("tb1_J0314")
                    tmp &= "," & reader("tb1_J0321")
                    tmp &= "," & reader("tb1_J0322")
                    tmp &= "," & reader("tb1_J0323")
                    tmp &= "," & reader("tb1_J0324")
                    tmp &= "," & reader("tb1_J0331")
                    tmp &= "," & reader("tb1_J0332")
                    tmp &= "," & reader("tb1_J0333")
                    tmp &= "," & reader("tb1_J0334")
                    ' J0341 to J0344 get the same eight-decimal truncation as J0241 to J0244.
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0341")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0342")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0343")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0344")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & reader("tb1_J0351")
                    tmp &= "," & reader("tb1_J0352")
                    tmp &= "," & reader("tb1_J0353")
                    tmp &= "," & reader("tb1_J0354")
                    tmp &= "," & reader("tb1_J0511")
                    tmp &= "," & reader("tb1_J0512")
                    tmp &= "," & reader("tb1_J0513")
                    tmp &= "," & reader("tb1_J0514")
                    tmp &= "," & reader("tb1_J0521")
                    tmp &= "," & reader("tb1_J0522")
                    tmp &= "," & reader("tb1_J0523")
                    tmp &= "," & reader("tb1_J0524")
                    tmp &= "," & reader("tb1_J0531")
                    tmp &= "," & reader("tb1_J0532")
                    tmp &= "," & reader("tb1_J0533")
                    tmp &= "," & reader("tb1_J0534")
                    ' J0541 to J0544 get the same eight-decimal truncation. These twelve columns
                    ' are the only ones formatted this way.
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0541")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0542")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0543")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & (Fix(Decimal.Parse(reader("tb1_J0544")) * 100000000) / 100000000).ToString("0.00000000")
                    tmp &= "," & reader("tb1_J0551")
                    tmp &= "," & reader("tb1_J0552")
                    tmp &= "," & reader("tb1_J0553")
                    tmp &= "," & reader("tb1_J0554")

                    ' The assembled line goes through CNM_CUT before writing, and JC counts only
                    ' the lines that were written.
                    writer.WriteLine(CNM_CUT(tmp))
                    JC += 1
                Loop
            End If

            ' Closing here and then clearing f keeps the Finally block from closing the writer a
            ' second time on the normal path.
            writer.Close()
            f = False

        Catch oExcept As Exception
            ' Wraps any failure with the function name prefixed and keeps the original exception
            ' as the inner exception.
            Throw New Exception("JY090122CV " & oExcept.Message, oExcept)

        Finally
            ' Reached with f still True only when an exception occurred before the normal close.
            If f = True Then
                writer.Close()
            End If
            ' A run with no data rows leaves only the header, so that file is removed.
            If JC = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' Otherwise the rows written by this call are added to JISCNT, which is declared
                ' outside this method.
                JISCNT = JISCNT + JC
            End If
            ' The reader is disposed whether the loop finished or failed, but only if ExecuteSql2
            ' returned one.
            If (reader Is Nothing) = False Then
                reader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, including runs that found no rows.
        Return True
    End Function
End Class
