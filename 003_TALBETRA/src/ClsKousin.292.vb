' Two ClsKousin routines act on rows chosen by the same filter: NENDO equal to gﾈﾝﾄﾞ, TCD equal to
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD from 300 to 887, and either HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (gikbn1 = 0) or SEL =
' 1 in 保険者マスタ (gikbn1 = 1). J06022更CL2 resets the J3 and J4 columns of matching JISY07022 rows
' whose DIV is 1, issuing one UPDATE per row keyed on PKSEQ. J06022更21 rebuilds the JISY07WK work
' table from JISY09F21A, merging each DIV 1–18 row with its partner row at DIV + 18. Both build
' SQL by string concatenation, read the matches through a reader from db.ExecuteSql2 and write
' each row through db.ExecuteSql. Each returns True when its loop finishes, and otherwise rethrows
' the error with its own name prefixed.
Option Explicit On

Imports System
Imports System.Linq
Imports System.Web
Imports System.Security.Cryptography
Imports System.math
Imports System.Data.SqlClient
Imports System.Data.Odbc


Partial Public Class ClsKousin

     ''' <summary>
     ''' Blanks the J3 and J4 columns of the selected JISY07022 rows and writes the key columns back
     ''' unchanged. gikbn1 is spliced as a literal into two comparisons, so 0 keeps only HCD =
     ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 1 keeps every HCD whose 保険者マスタ SEL is 1. Any other value matches no row,
     ''' yet the function still returns True.
     ''' </summary>
     Public Function J06022更CL2(ByVal gikbn1 As Integer) As Boolean

         Dim Odr As Odbc.OdbcDataReader = Nothing
         ' False holds only until the loop completes; any failure leaves by a thrown exception, so
         ' a caller sees either True or an error.
         J06022更CL2 = False

         ' The select list takes PKSEQ, the key columns and every J3 and J4 column, each aliased
         ' with a tb1_ prefix; the loop below reads values by these aliases.
         Dim s As String = "select "
         s = s & " tb1.PKSEQ as tb1_PKSEQ"
         s = s & ",tb1.NENDO as tb1_NENDO"
         s = s & ",tb1.TUKI as tb1_TUKI"
         s = s & ",tb1.TCD as tb1_TCD"
         s = s & ",tb1.HCD as tb1_HCD"
         s = s & ",tb1.DIV as tb1_DIV"
         s = s & ",tb1.CHKKEY as tb1_CHKKEY"
         s = s & ",tb1.J300101 as tb1_J300101"
         s = s & ",tb1.J300102 as tb1_J300102"
         s = s & ",tb1.J300103 as tb1_J300103"
         s = s & ",tb1.J300104 as tb1_J300104"
         s = s & ",tb1.J300105 as tb1_J300105"
         s = s & ",tb1.J300106 as tb1_J300106"
         s = s & ",tb1.J300107 as tb1_J300107"
         s = s & ",tb1.J300201 as tb1_J300201"
         s = s & ",tb1.J300202 as tb1_J300202"
         s = s & ",tb1.J300203 as tb1_J300203"
         s = s & ",tb1.J300204 as tb1_J300204"
         s = s & ",tb1.J300205 as tb1_J300205"
         s = s & ",tb1.J300206 as tb1_J300206"
         s = s & ",tb1.J300207 as tb1_J300207"
         s = s & ",tb1.J300301 as tb1_J300301"
         s = s & ",tb1.J300302 as tb1_J300302"
         s = s & ",tb1.J300303 as tb1_J300303"
         s = s & ",tb1.J300304 as tb1_J300304"
         s = s & ",tb1.J300305 as tb1_J300305"
         s = s & ",tb1.J300306 as tb1_J300306"
         s = s & ",tb1.J300307 as tb1_J300307"
         s = s & ",tb1.J300401 as tb1_J300401"
         s = s & ",tb1.J300402 as tb1_J300402"
         s = s & ",tb1.J300403 as tb1_J300403"
         s = s & ",tb1.J300404 as tb1_J300404"
         s = s & ",tb1.J300405 as tb1_J300405"
         s = s & ",tb1.J300406 as tb1_J300406"
         s = s & ",tb1.J300407 as tb1_J300407"
         s = s & ",tb1.J304001 as tb1_J304001"
         s = s & ",tb1.J304002 as tb1_J304002"
         s = s & ",tb1.J304003 as tb1_J304003"
         s = s & ",tb1.J304004 as tb1_J304004"
         s = s & ",tb1.J304005 as tb1_J304005"
         s = s & ",tb1.J304006 as tb1_J304006"
         s = s & ",tb1.J304007 as tb1_J304007"
         s = s & ",tb1.J304101 as tb1_J304101"
         s = s & ",tb1.J304102 as tb1_J304102"
         s = s & ",tb1.J304103 as tb1_J304103"
         s = s & ",tb1.J304104 as tb1_J304104"
         s = s & ",tb1.J304105 as tb1_J304105"
         s = s & ",tb1.J304106 as tb1_J304106"
         s = s & ",tb1.J304107 as tb1_J304107"
         s = s & ",tb1.J304401 as tb1_J304401"
         s = s & ",tb1.J304402 as tb1_J304402"
         s = s & ",tb1.J304403 as tb1_J304403"
         s = s & ",tb1.J304404 as tb1_J304404"
         s = s & ",tb1.J304405 as tb1_J304405"
         s = s & ",tb1.J304406 as tb1_J304406"
         s = s & ",tb1.J304407 as tb1_J304407"
         s = s & ",tb1.J304501 as tb1_J304501"
         s = s & ",tb1.J304502 as tb1_J304502"
         s = s & ",tb1.J304503 as tb1_J304503"
         s = s & ",tb1.J304504 as tb1_J304504"
         s = s & ",tb1.J304505 as tb1_J304505"
         s = s & ",tb1.J304506 as tb1_J304506"
         s = s & ",tb1.J304507 as tb1_J304507"
         s = s & ",tb1.J400101 as tb1_J400101"
         s = s & ",tb1.J400102 as tb1_J400102"
         s = s & ",tb1.J400103 as tb1_J400103"
         s = s & ",tb1.J400104 as tb1_J400104"
         s = s & ",tb1.J400105 as tb1_J400105"
         s = s & ",tb1.J400106 as tb1_J400106"
         s = s & ",tb1.J400107 as tb1_J400107"
         s = s & ",tb1.J400201 as tb1_J400201"
         s = s & ",tb1.J400202 as tb1_J400202"
         s = s & ",tb1.J400203 as tb1_J400203"
         s = s & ",tb1.J400204 as tb1_J400204"
         s = s & ",tb1.J400205 as tb1_J400205"
         s = s & ",tb1.J400206 as tb1_J400206"
         s = s & ",tb1.J400207 as tb1_J400207"
         s = s & ",tb1.J400301 as tb1_J400301"
         s = s & ",tb1.J400302 as tb1_J400302"
         s = s & ",tb1.J400303 as tb1_J400303"
         s = s & ",tb1.J400304 as tb1_J400304"
         s = s & ",tb1.J400305 as tb1_J400305"
         s = s & ",tb1.J400306 as tb1_J400306"
         s = s & ",tb1.J400307 as tb1_J400307"
         s = s & ",tb1.J400401 as tb1_J400401"
         s = s & ",tb1.J400402 as tb1_J400402"
         s = s & ",tb1.J400403 as tb1_J400403"
         s = s & ",tb1.J400404 as tb1_J400404"
         s = s & ",tb1.J400405 as tb1_J400405"
         s = s & ",tb1.J400406 as tb1_J400406"
         s = s & ",tb1.J400407 as tb1_J400407"
         s = s & ",tb1.J404001 as tb1_J404001"
         s = s & ",tb1.J404002 as tb1_J404002"
         s = s & ",tb1.J404003 as tb1_J404003"
         s = s & ",tb1.J404004 as tb1_J404004"
         s = s & ",tb1.J404005 as tb1_J404005"
         s = s & ",tb1.J404006 as tb1_J404006"
         s = s & ",tb1.J404007 as tb1_J404007"
         s = s & ",tb1.J404101 as tb1_J404101"
         s = s & ",tb1.J404102 as tb1_J404102"
         s = s & ",tb1.J404103 as tb1_J404103"
         s = s & ",tb1.J404104 as tb1_J404104"
         s = s & ",tb1.J404105 as tb1_J404105"
         s = s & ",tb1.J404106 as tb1_J404106"
         s = s & ",tb1.J404107 as tb1_J404107"
         s = s & ",tb1.J404401 as tb1_J404401"
         s = s & ",tb1.J404402 as tb1_J404402"
         s = s & ",tb1.J404403 as tb1_J404403"
         s = s & ",tb1.J404404 as tb1_J404404"
         s = s & ",tb1.J404405 as tb1_J404405"
         s = s & ",tb1.J404406 as tb1_J404406"
         s = s & ",tb1.J404407 as tb1_J404407"
         s = s & ",tb1.J404501 as tb1_J404501"
         s = s & ",tb1.J404502 as tb1_J404502"
         s = s & ",tb1.J404503 as tb1_J404503"
         s = s & ",tb1.J404504 as tb1_J404504"
         s = s & ",tb1.J404505 as tb1_J404505"
         s = s & ",tb1.J404506 as tb1_J404506"
         s = s & ",tb1.J404507 as tb1_J404507"
         s = s & " from JISY07022 as tb1"
         ' gikbn1 turns into constant tests in SQL: with 0 the text contains '0 = 0' and '0= 1',
         ' so only the HCD branch can match. A TCD/HCD pair with no 保険者マスタ row makes the subquery
         ' NULL, so under 1 that pair is excluded. DIV = 01 is an unquoted number literal.
         s = s & " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
               & " " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " " & " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & " " & " and  " & " " & gikbn1.ToString & "= 1))" _
               & " " & " and  tb1.HCD between 300 and 887" _
               & " " & " and  tb1.DIV = 01 "

         Try
             ' The reader stays open while each UPDATE runs through db.ExecuteSql inside the loop,
             ' and Finally disposes it on success and on failure.
             Odr = db.ExecuteSql2(s)
             ' No matching rows is not an error: the loop is skipped and the function still
             ' returns True.
             If Odr.HasRows Then
                 Do While Odr.Read()

                     ' s is rebuilt from scratch for every row. NENDO, TCD, HCD and DIV are
                     ' written back with the values just read, so only the J columns change.
                     s = "UPDATE JISY07022 SET "
                     s = s & " NENDO = " & " '" & Odr.Item("tb1_NENDO") & "'"
                     s = s & "," & "TCD = " & " " & Odr.Item("tb1_TCD")
                     s = s & "," & "HCD = " & " " & Odr.Item("tb1_HCD")
                     s = s & "," & "DIV = " & " " & Odr.Item("tb1_DIV")
                     ' Only CHKKEY goes through SqlText before quoting; NENDO is quoted as read,
                     ' and TCD, HCD and DIV are inserted unquoted.
                     s = s & "," & "CHKKEY = " & " '" & SqlText(Odr.Item("tb1_CHKKEY")) & "'"

                     ' The J3001xx to J3004xx and J3040xx groups are set to the empty string ''.
                     s = s & "," & "J300101 = " & " " & "''"
                     s = s & "," & "J300102 = " & " " & "''"
                     s = s & "," & "J300103 = " & " " & "''"
                     s = s & "," & "J300104 = " & " " & "''"
                     s = s & "," & "J300105 = " & " " & "''"
                     s = s & "," & "J300106 = " & " " & "''"
                     s = s & "," & "J300107 = " & " " & "''"
                     s = s & "," & "J300201 = " & " " & "''"
                     s = s & "," & "J300202 = " & " " & "''"
                     s = s & "," & "J300203 = " & " " & "''"
                     s = s & "," & "J300204 = " & " " & "''"
                     s = s & "," & "J300205 = " & " " & "''"
                     s = s & "," & "J300206 = " & " " & "''"
                     s = s & "," & "J300207 = " & " " & "''"
                     s = s & "," & "J300301 = " & " " & "''"
                     s = s & "," & "J300302 = " & " " & "''"
                     s = s & "," & "J300303 = " & " " & "''"
                     s = s & "," & "J300304 = " & " " & "''"
                     s = s & "," & "J300305 = " & " " & "''"
                     s = s & "," & "J300306 = " & " " & "''"
                     s = s & "," & "J300307 = " & " " & "''"
                     s = s & "," & "J300401 = " & " " & "''"
                     s = s & "," & "J300402 = " & " " & "''"
                     s = s & "," & "J300403 = " & " " & "''"
                     s = s & "," & "J300404 = " & " " & "''"
                     s = s & "," & "J300405 = " & " " & "''"
                     s = s & "," & "J300406 = " & " " & "''"
                     s = s & "," & "J300407 = " & " " & "''"
                     s = s & "," & "J304001 = " & " " & "''"
                     s = s & "," & "J304002 = " & " " & "''"
                     s = s & "," & "J304003 = " & " " & "''"
                     s = s & "," & "J304004 = " & " " & "''"
                     s = s & "," & "J304005 = " & " " & "''"
                     s = s & "," & "J304006 = " & " " & "''"
                     s = s & "," & "J304007 = " & " " & "''"
                     ' The J3041xx, J3044xx and J3045xx groups take the number 0 instead of ''.
                     s = s & "," & "J304101 = " & " " & 0
                     s = s & "," & "J304102 = " & " " & 0
                     s = s & "," & "J304103 = " & " " & 0
                     s = s & "," & "J304104 = " & " " & 0
                     s = s & "," & "J304105 = " & " " & 0
                     s = s & "," & "J304106 = " & " " & 0
                     s = s & "," & "J304107 = " & " " & 0
                     s = s & "," & "J304401 = " & " " & 0
                     s = s & "," & "J304402 = " & " " & 0
                     s = s & "," & "J304403 = " & " " & 0
                     s = s & "," & "J304404 = " & " " & 0
                     s = s & "," & "J304405 = " & " " & 0
                     s = s & "," & "J304406 = " & " " & 0
                     s = s & "," & "J304407 = " & " " & 0
                     s = s & "," & "J304501 = " & " " & 0
                     s = s & "," & "J304502 = " & " " & 0
                     s = s & "," & "J304503 = " & " " & 0
                     s = s & "," & "J304504 = " & " " & 0
                     s = s & "," & "J304505 = " & " " & 0
                     s = s & "," & "J304506 = " & " " & 0
                     s = s & "," & "J304507 = " & " " & 0

                     ' The J4 block follows the same split: J4001xx to J4004xx and J4040xx become
                     ' '', and J4041xx, J4044xx and J4045xx become 0.
                     s = s & "," & "J400101 = " & " " & "''"
                     s = s & "," & "J400102 = " & " " & "''"
                     s = s & "," & "J400103 = " & " " & "''"
                     s = s & "," & "J400104 = " & " " & "''"
                     s = s & "," & "J400105 = " & " " & "''"
                     s = s & "," & "J400106 = " & " " & "''"
                     s = s & "," & "J400107 = " & " " & "''"
                     s = s & "," & "J400201 = " & " " & "''"
                     s = s & "," & "J400202 = " & " " & "''"
                     s = s & "," & "J400203 = " & " " & "''"
                     s = s & "," & "J400204 = " & " " & "''"
                     s = s & "," & "J400205 = " & " " & "''"
                     s = s & "," & "J400206 = " & " " & "''"
                     s = s & "," & "J400207 = " & " " & "''"
                     s = s & "," & "J400301 = " & " " & "''"
                     s = s & "," & "J400302 = " & " " & "''"
                     s = s & "," & "J400303 = " & " " & "''"
                     s = s & "," & "J400304 = " & " " & "''"
                     s = s & "," & "J400305 = " & " " & "''"
                     s = s & "," & "J400306 = " & " " & "''"
                     s = s & "," & "J400307 = " & " " & "''"
                     s = s & "," & "J400401 = " & " " & "''"
                     s = s & "," & "J400402 = " & " " & "''"
                     s = s & "," & "J400403 = " & " " & "''"
                     s = s & "," & "J400404 = " & " " & "''"
                     s = s & "," & "J400405 = " & " " & "''"
                     s = s & "," & "J400406 = " & " " & "''"
                     s = s & "," & "J400407 = " & " " & "''"
                     s = s & "," & "J404001 = " & " " & "''"
                     s = s & "," & "J404002 = " & " " & "''"
                     s = s & "," & "J404003 = " & " " & "''"
                     s = s & "," & "J404004 = " & " " & "''"
                     s = s & "," & "J404005 = " & " " & "''"
                     s = s & "," & "J404006 = " & " " & "''"
                     s = s & "," & "J404007 = " & " " & "''"
                     s = s & "," & "J404101 = " & " " & 0
                     s = s & "," & "J404102 = " & " " & 0
                     s = s & "," & "J404103 = " & " " & 0
                     s = s & "," & "J404104 = " & " " & 0
                     s = s & "," & "J404105 = " & " " & 0
                     s = s & "," & "J404106 = " & " " & 0
                     s = s & "," & "J404107 = " & " " & 0
                     s = s & "," & "J404401 = " & " " & 0
                     s = s & "," & "J404402 = " & " " & 0
                     s = s & "," & "J404403 = " & " " & 0
                     s = s & "," & "J404404 = " & " " & 0
                     s = s & "," & "J404405 = " & " " & 0
                     s = s & "," & "J404406 = " & " " & 0
                     s = s & "," & "J404407 = " & " " & 0
                     s = s & "," & "J404501 = " & " " & 0
                     s = s & "," & "J404502 = " & " " & 0
                     s = s & "," & "J404503 = " & " " & 0
                     s = s & "," & "J404504 = " & " " & 0
                     s = s & "," & "J404505 = " & " " & 0
                     s = s & "," & "J404506 = " & " " & 0
                     s = s & "," & "J404507 = " & " " & 0

                     ' Each UPDATE is limited to the PKSEQ read for the current row; the statement
                     ' ends with a semicolon.
                     s = s & " where PKSEQ = " & Odr.Item("tb1_PKSEQ") & ";"
                     db.ExecuteSql(s)

                 Loop
             End If

             J06022更CL2 = True
         Catch ex As Exception
             ' Failures from the select, a read or any UPDATE are rethrown with the function name
             ' in front of the message, and the original error is kept as the inner exception.
             ' UPDATEs that already ran are not rolled back by this function.
             Throw New Exception("J06022更CL2 " & ex.Message, ex)
         Finally
             If Odr IsNot Nothing Then
                 Odr.Dispose()
             End If
         End Try
     End Function

     ''' <summary>
     ''' Empties JISY07WK, then inserts one row for each qualifying JISY09F21A row with DIV 1 to 18,
     ''' using the same gikbn1 rule as J06022更CL2. gikbn1 values other than 0 or 1 leave the table
     ''' empty and still return True.
     ''' </summary>
     Public Function J06022更21(ByVal gikbn1 As Integer) As Boolean

         Dim Odr As Odbc.OdbcDataReader = Nothing
         J06022更21 = False

         '一旦クリア
         db.ExecuteSql("Delete From JISY07WK")

         ' The DELETE above runs before this query and outside Try. JISY07WK is therefore emptied
         ' even if the select later fails, and a failing DELETE propagates without the
         ' function-name prefix.
         Dim s As String = "select "
         s = s & " tb1.NENDO as tb1_NENDO"
         s = s & ",tb1.TUKI as tb1_TUKI"
         s = s & ",tb1.TCD as tb1_TCD"
         s = s & ",tb1.HCD as tb1_HCD"
         s = s & ",tb1.DIV as tb1_DIV"
         s = s & ",tb1.CHKKEY as tb1_CHKKEY"
         s = s & ",tb1.J0001 as tb1_J0001"
         s = s & ",tb1.J0002 as tb1_J0002"
         s = s & ",tb1.J0003 as tb1_J0003"
         s = s & ",tb1.J0004 as tb1_J0004"
         s = s & ",tb1.J0010 as tb1_J0010"
         s = s & ",tb1.J0011 as tb1_J0011"
         s = s & ",tb1.J0014 as tb1_J0014"
         s = s & ",tb1.J0017 as tb1_J0017"
         s = s & " from JISY09F21A as tb1"
         ' A row qualifies when J0010 is not empty and either its own J0011 or the J0011 of the
         ' row with the same keys at DIV + 18 is non-zero. For example, DIV 5 with J0011 = 0 still
         ' qualifies when the DIV 23 row has J0011 = 40. If there is no DIV + 18 row, the subquery
         ' gives NULL and the row needs its own non-zero J0011.
         s = s & " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
               & " " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " " & " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & " " & " and  " & " " & gikbn1.ToString & "= 1))" _
               & " " & " and  tb1.J0010<>''" _
               & " " & " and  tb1.HCD between 300 and 887" _
               & " " & " and  tb1.DIV between 01 and 18" _
               & " " & " and  (tb1.J0011<>0 " & " or  ( (select J0011 from JISY09F21A where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0))" & " "


         Try
             ' Each row read produces one INSERT into JISY07WK through db.ExecuteSql while the
             ' reader is still open.
             Odr = db.ExecuteSql2(s)
             If Odr.HasRows Then
                 Do While Odr.Read()

                     ' The column order here must match the order in which values are appended
                     ' below. J0040 takes J0010, J0041 takes the combined amount, J0044 takes
                     ' J0017, and J0042 and J0045 take 0.
                     s = "insert into JISY07WK("
                     s = s & "  NENDO"
                     s = s & " ,TUKI"
                     s = s & " ,TCD"
                     s = s & " ,HCD"
                     s = s & " ,DIV"
                     s = s & " ,CHKKEY"
                     s = s & " ,J0001"
                     s = s & " ,J0002"
                     s = s & " ,J0003"
                     s = s & " ,J0004"
                     s = s & " ,J0040"
                     s = s & " ,J0041"
                     s = s & " ,J0042"
                     s = s & " ,J0044"
                     s = s & " ,J0045"
                     s = s & ")"
                     s = s & " values("

                     s = s & " '" & SqlText(Odr.Item("tb1_NENDO")) & "'"
                     ' Only TUKI is checked for DBNull and written as SQL null. IIf evaluates both
                     ' branches, so SqlText is still called on the DBNull value before null is
                     ' chosen.
                     s = s & "," & IIf(IsDBNull(Odr.Item("tb1_TUKI")), "null", "'" & SqlText(Odr.Item("tb1_TUKI")) & "'")

                     ' TCD and HCD go in unquoted, as numbers.
                     s = s & "," & Odr.Item("tb1_TCD").ToString
                     s = s & "," & Odr.Item("tb1_HCD").ToString

                     ' DIV and CHKKEY are passed through SqlText and quoted as text.
                     s = s & "," & "'" & SqlText(Odr.Item("tb1_DIV")) & "'"
                     s = s & "," & "'" & SqlText(Odr.Item("tb1_CHKKEY")) & "'"

                     '■■■処理■■■ データをセット
                     s = s & "," & "'" & SqlText(Odr.Item("tb1_J0001")) & "'"
                     s = s & "," & "'" & SqlText(Odr.Item("tb1_J0002")) & "'"

                     s = s & "," & "'" & SqlText(Odr.Item("tb1_J0003")) & "'"

                     s = s & "," & "'" & SqlText(Odr.Item("tb1_J0004")) & "'"
                     ' J0010 is stored in the J0040 column.
                     s = s & "," & "'" & SqlText(Odr.Item("tb1_J0010")) & "'"

                     ' The + operators bind tighter than &, so the sum is computed before it is
                     ' appended. The sum is this row's J0011 − J0014 plus Refer2's result for the
                     ' row at DIV + 18, and the + 18 is likewise evaluated before it joins the
                     ' condition text. Example: DIV 3 with J0011 = 100 and J0014 = 20, and a
                     ' Refer2 result of 40 for 'DIV = 21', gives J0041 = 120.
                     s = s & "," & (Odr.Item("tb1_J0011") - Odr.Item("tb1_J0014")) + Refer2("JISY09F21A", "J0011-J0014", "NENDO = '" & SqlText(Odr.Item("tb1_NENDO")) & "' And TCD = " & Odr.Item("tb1_TCD") & " And HCD = " & Odr.Item("tb1_HCD") & " And DIV = " & Odr.Item("tb1_DIV") + 18, "") + 0

                     ' J0042 is always 0.
                     s = s & "," & "0"

                     ' J0017 + 0 is computed before concatenation, and the result is then quoted
                     ' as text for J0044.
                     s = s & "," & "'" & Odr.Item("tb1_J0017") + 0 & "'"
                     ' J0045 is always 0.
                     s = s & "," & "0"

                     s = s & ");"

                     ' Rows inserted before a failure stay in JISY07WK, because nothing here
                     ' removes them.
                     db.ExecuteSql(s)

                 Loop
             End If

             ' True is returned even when no rows qualified, which leaves JISY07WK empty.
             J06022更21 = True
         Catch ex As Exception
             ' Errors from the select, Refer2 or any INSERT are rethrown with J06022更21 prefixed
             ' to the message, and the original is kept as the inner exception.
             Throw New Exception("J06022更21 " & ex.Message, ex)
         Finally
             ' The reader is disposed whether the loop finished or threw.
             If Odr IsNot Nothing Then
                 Odr.Dispose()
             End If
         End Try
     End Function

 End Class
