' Clears most of the J1 and J2 column groups on selected rows of JISY07031, the table the existing
' comment below labels 保険者マスタ（旧）. The single function first reads the matching rows for the year,
' the TCD and the HCD choice held in the class fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It
' then sends one UPDATE per row, keyed on PKSEQ, through the class's db helper. Text columns are
' set to empty strings, some numeric groups are set to 0, and the 42, 47 and 48 groups are written
' back with the values just read. Those fields must be set before the call, because the query text
' is built straight from them.
Option Explicit On

Imports System.Data.Odbc


Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls


Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin


    ''' <summary>
    ''' gikbn1 picks the row set: 0 limits the update to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' covers every HCD whose master row has SEL = 1. Any other value matches no row, so nothing is
    ''' updated and True is still returned. The function returns True or throws, so callers never
    ''' see False.
    ''' </summary>
    Public Function J06031更CL1(ByVal gikbn1 As Integer) As Boolean
        '    JISY07031   保険者マスタ（旧）                        Fri Jul 17 18:43:22 JST 2020
        Dim odrJ06031 As OdbcDataReader = Nothing
        J06031更CL1 = False
        ' The SELECT lists every column under a tb1_ alias, and the UPDATE below reads its values
        ' through those aliases. A column renamed here must also be renamed where the reader is
        ' indexed.
        Dim sqlcmd As String = "select "
        ' PKSEQ is the key for each UPDATE. NENDO, TCD, HCD, DIV and CHKKEY are read so they can
        ' be written back unchanged.
        sqlcmd += " tb1.PKSEQ as tb1_PKSEQ"
        sqlcmd += ",tb1.NENDO as tb1_NENDO"
        sqlcmd += ",tb1.TUKI as tb1_TUKI"
        sqlcmd += ",tb1.TCD as tb1_TCD"
        sqlcmd += ",tb1.HCD as tb1_HCD"
        sqlcmd += ",tb1.DIV as tb1_DIV"
        sqlcmd += ",tb1.CHKKEY as tb1_CHKKEY"
        sqlcmd += ",tb1.J100101 as tb1_J100101"
        sqlcmd += ",tb1.J100102 as tb1_J100102"
        sqlcmd += ",tb1.J100103 as tb1_J100103"
        sqlcmd += ",tb1.J100104 as tb1_J100104"
        sqlcmd += ",tb1.J100105 as tb1_J100105"
        sqlcmd += ",tb1.J100106 as tb1_J100106"
        sqlcmd += ",tb1.J100107 as tb1_J100107"
        sqlcmd += ",tb1.J100108 as tb1_J100108"
        sqlcmd += ",tb1.J100109 as tb1_J100109"
        sqlcmd += ",tb1.J100201 as tb1_J100201"
        sqlcmd += ",tb1.J100202 as tb1_J100202"
        sqlcmd += ",tb1.J100203 as tb1_J100203"
        sqlcmd += ",tb1.J100204 as tb1_J100204"
        sqlcmd += ",tb1.J100205 as tb1_J100205"
        sqlcmd += ",tb1.J100206 as tb1_J100206"
        sqlcmd += ",tb1.J100207 as tb1_J100207"
        sqlcmd += ",tb1.J100208 as tb1_J100208"
        sqlcmd += ",tb1.J100209 as tb1_J100209"
        sqlcmd += ",tb1.J100301 as tb1_J100301"
        sqlcmd += ",tb1.J100302 as tb1_J100302"
        sqlcmd += ",tb1.J100303 as tb1_J100303"
        sqlcmd += ",tb1.J100304 as tb1_J100304"
        sqlcmd += ",tb1.J100305 as tb1_J100305"
        sqlcmd += ",tb1.J100306 as tb1_J100306"
        sqlcmd += ",tb1.J100307 as tb1_J100307"
        sqlcmd += ",tb1.J100308 as tb1_J100308"
        sqlcmd += ",tb1.J100309 as tb1_J100309"
        sqlcmd += ",tb1.J100401 as tb1_J100401"
        sqlcmd += ",tb1.J100402 as tb1_J100402"
        sqlcmd += ",tb1.J100403 as tb1_J100403"
        sqlcmd += ",tb1.J100404 as tb1_J100404"
        sqlcmd += ",tb1.J100405 as tb1_J100405"
        sqlcmd += ",tb1.J100406 as tb1_J100406"
        sqlcmd += ",tb1.J100407 as tb1_J100407"
        sqlcmd += ",tb1.J100408 as tb1_J100408"
        sqlcmd += ",tb1.J100409 as tb1_J100409"
        sqlcmd += ",tb1.J104001 as tb1_J104001"
        sqlcmd += ",tb1.J104002 as tb1_J104002"
        sqlcmd += ",tb1.J104003 as tb1_J104003"
        sqlcmd += ",tb1.J104004 as tb1_J104004"
        sqlcmd += ",tb1.J104005 as tb1_J104005"
        sqlcmd += ",tb1.J104006 as tb1_J104006"
        sqlcmd += ",tb1.J104007 as tb1_J104007"
        sqlcmd += ",tb1.J104008 as tb1_J104008"
        sqlcmd += ",tb1.J104009 as tb1_J104009"
        sqlcmd += ",tb1.J104101 as tb1_J104101"
        sqlcmd += ",tb1.J104102 as tb1_J104102"
        sqlcmd += ",tb1.J104103 as tb1_J104103"
        sqlcmd += ",tb1.J104104 as tb1_J104104"
        sqlcmd += ",tb1.J104105 as tb1_J104105"
        sqlcmd += ",tb1.J104106 as tb1_J104106"
        sqlcmd += ",tb1.J104107 as tb1_J104107"
        sqlcmd += ",tb1.J104108 as tb1_J104108"
        sqlcmd += ",tb1.J104109 as tb1_J104109"
        sqlcmd += ",tb1.J104201 as tb1_J104201"
        sqlcmd += ",tb1.J104202 as tb1_J104202"
        sqlcmd += ",tb1.J104203 as tb1_J104203"
        sqlcmd += ",tb1.J104204 as tb1_J104204"
        sqlcmd += ",tb1.J104205 as tb1_J104205"
        sqlcmd += ",tb1.J104206 as tb1_J104206"
        sqlcmd += ",tb1.J104207 as tb1_J104207"
        sqlcmd += ",tb1.J104208 as tb1_J104208"
        sqlcmd += ",tb1.J104209 as tb1_J104209"
        sqlcmd += ",tb1.J104701 as tb1_J104701"
        sqlcmd += ",tb1.J104702 as tb1_J104702"
        sqlcmd += ",tb1.J104703 as tb1_J104703"
        sqlcmd += ",tb1.J104704 as tb1_J104704"
        sqlcmd += ",tb1.J104705 as tb1_J104705"
        sqlcmd += ",tb1.J104706 as tb1_J104706"
        sqlcmd += ",tb1.J104707 as tb1_J104707"
        sqlcmd += ",tb1.J104708 as tb1_J104708"
        sqlcmd += ",tb1.J104709 as tb1_J104709"
        sqlcmd += ",tb1.J104801 as tb1_J104801"
        sqlcmd += ",tb1.J104802 as tb1_J104802"
        sqlcmd += ",tb1.J104803 as tb1_J104803"
        sqlcmd += ",tb1.J104804 as tb1_J104804"
        sqlcmd += ",tb1.J104805 as tb1_J104805"
        sqlcmd += ",tb1.J104806 as tb1_J104806"
        sqlcmd += ",tb1.J104807 as tb1_J104807"
        sqlcmd += ",tb1.J104808 as tb1_J104808"
        sqlcmd += ",tb1.J104809 as tb1_J104809"
        sqlcmd += ",tb1.J104401 as tb1_J104401"
        sqlcmd += ",tb1.J104402 as tb1_J104402"
        sqlcmd += ",tb1.J104403 as tb1_J104403"
        sqlcmd += ",tb1.J104404 as tb1_J104404"
        sqlcmd += ",tb1.J104405 as tb1_J104405"
        sqlcmd += ",tb1.J104406 as tb1_J104406"
        sqlcmd += ",tb1.J104407 as tb1_J104407"
        sqlcmd += ",tb1.J104408 as tb1_J104408"
        sqlcmd += ",tb1.J104409 as tb1_J104409"
        sqlcmd += ",tb1.J104501 as tb1_J104501"
        sqlcmd += ",tb1.J104502 as tb1_J104502"
        sqlcmd += ",tb1.J104503 as tb1_J104503"
        sqlcmd += ",tb1.J104504 as tb1_J104504"
        sqlcmd += ",tb1.J104505 as tb1_J104505"
        sqlcmd += ",tb1.J104506 as tb1_J104506"
        sqlcmd += ",tb1.J104507 as tb1_J104507"
        sqlcmd += ",tb1.J104508 as tb1_J104508"
        sqlcmd += ",tb1.J104509 as tb1_J104509"
        ' The J2 block mirrors the J1 block group for group. Any column added to one side needs
        ' its twin added on the other side and in the UPDATE.
        sqlcmd += ",tb1.J200101 as tb1_J200101"
        sqlcmd += ",tb1.J200102 as tb1_J200102"
        sqlcmd += ",tb1.J200103 as tb1_J200103"
        sqlcmd += ",tb1.J200104 as tb1_J200104"
        sqlcmd += ",tb1.J200105 as tb1_J200105"
        sqlcmd += ",tb1.J200106 as tb1_J200106"
        sqlcmd += ",tb1.J200107 as tb1_J200107"
        sqlcmd += ",tb1.J200108 as tb1_J200108"
        sqlcmd += ",tb1.J200109 as tb1_J200109"
        sqlcmd += ",tb1.J200201 as tb1_J200201"
        sqlcmd += ",tb1.J200202 as tb1_J200202"
        sqlcmd += ",tb1.J200203 as tb1_J200203"
        sqlcmd += ",tb1.J200204 as tb1_J200204"
        sqlcmd += ",tb1.J200205 as tb1_J200205"
        sqlcmd += ",tb1.J200206 as tb1_J200206"
        sqlcmd += ",tb1.J200207 as tb1_J200207"
        sqlcmd += ",tb1.J200208 as tb1_J200208"
        sqlcmd += ",tb1.J200209 as tb1_J200209"
        sqlcmd += ",tb1.J200301 as tb1_J200301"
        sqlcmd += ",tb1.J200302 as tb1_J200302"
        sqlcmd += ",tb1.J200303 as tb1_J200303"
        sqlcmd += ",tb1.J200304 as tb1_J200304"
        sqlcmd += ",tb1.J200305 as tb1_J200305"
        sqlcmd += ",tb1.J200306 as tb1_J200306"
        sqlcmd += ",tb1.J200307 as tb1_J200307"
        sqlcmd += ",tb1.J200308 as tb1_J200308"
        sqlcmd += ",tb1.J200309 as tb1_J200309"
        sqlcmd += ",tb1.J200401 as tb1_J200401"
        sqlcmd += ",tb1.J200402 as tb1_J200402"
        sqlcmd += ",tb1.J200403 as tb1_J200403"
        sqlcmd += ",tb1.J200404 as tb1_J200404"
        sqlcmd += ",tb1.J200405 as tb1_J200405"
        sqlcmd += ",tb1.J200406 as tb1_J200406"
        sqlcmd += ",tb1.J200407 as tb1_J200407"
        sqlcmd += ",tb1.J200408 as tb1_J200408"
        sqlcmd += ",tb1.J200409 as tb1_J200409"
        sqlcmd += ",tb1.J204001 as tb1_J204001"
        sqlcmd += ",tb1.J204002 as tb1_J204002"
        sqlcmd += ",tb1.J204003 as tb1_J204003"
        sqlcmd += ",tb1.J204004 as tb1_J204004"
        sqlcmd += ",tb1.J204005 as tb1_J204005"
        sqlcmd += ",tb1.J204006 as tb1_J204006"
        sqlcmd += ",tb1.J204007 as tb1_J204007"
        sqlcmd += ",tb1.J204008 as tb1_J204008"
        sqlcmd += ",tb1.J204009 as tb1_J204009"
        sqlcmd += ",tb1.J204101 as tb1_J204101"
        sqlcmd += ",tb1.J204102 as tb1_J204102"
        sqlcmd += ",tb1.J204103 as tb1_J204103"
        sqlcmd += ",tb1.J204104 as tb1_J204104"
        sqlcmd += ",tb1.J204105 as tb1_J204105"
        sqlcmd += ",tb1.J204106 as tb1_J204106"
        sqlcmd += ",tb1.J204107 as tb1_J204107"
        sqlcmd += ",tb1.J204108 as tb1_J204108"
        sqlcmd += ",tb1.J204109 as tb1_J204109"
        sqlcmd += ",tb1.J204201 as tb1_J204201"
        sqlcmd += ",tb1.J204202 as tb1_J204202"
        sqlcmd += ",tb1.J204203 as tb1_J204203"
        sqlcmd += ",tb1.J204204 as tb1_J204204"
        sqlcmd += ",tb1.J204205 as tb1_J204205"
        sqlcmd += ",tb1.J204206 as tb1_J204206"
        sqlcmd += ",tb1.J204207 as tb1_J204207"
        sqlcmd += ",tb1.J204208 as tb1_J204208"
        sqlcmd += ",tb1.J204209 as tb1_J204209"
        sqlcmd += ",tb1.J204701 as tb1_J204701"
        sqlcmd += ",tb1.J204702 as tb1_J204702"
        sqlcmd += ",tb1.J204703 as tb1_J204703"
        sqlcmd += ",tb1.J204704 as tb1_J204704"
        sqlcmd += ",tb1.J204705 as tb1_J204705"
        sqlcmd += ",tb1.J204706 as tb1_J204706"
        sqlcmd += ",tb1.J204707 as tb1_J204707"
        sqlcmd += ",tb1.J204708 as tb1_J204708"
        sqlcmd += ",tb1.J204709 as tb1_J204709"
        sqlcmd += ",tb1.J204801 as tb1_J204801"
        sqlcmd += ",tb1.J204802 as tb1_J204802"
        sqlcmd += ",tb1.J204803 as tb1_J204803"
        sqlcmd += ",tb1.J204804 as tb1_J204804"
        sqlcmd += ",tb1.J204805 as tb1_J204805"
        sqlcmd += ",tb1.J204806 as tb1_J204806"
        sqlcmd += ",tb1.J204807 as tb1_J204807"
        sqlcmd += ",tb1.J204808 as tb1_J204808"
        sqlcmd += ",tb1.J204809 as tb1_J204809"
        sqlcmd += ",tb1.J204401 as tb1_J204401"
        sqlcmd += ",tb1.J204402 as tb1_J204402"
        sqlcmd += ",tb1.J204403 as tb1_J204403"
        sqlcmd += ",tb1.J204404 as tb1_J204404"
        sqlcmd += ",tb1.J204405 as tb1_J204405"
        sqlcmd += ",tb1.J204406 as tb1_J204406"
        sqlcmd += ",tb1.J204407 as tb1_J204407"
        sqlcmd += ",tb1.J204408 as tb1_J204408"
        sqlcmd += ",tb1.J204409 as tb1_J204409"
        sqlcmd += ",tb1.J204501 as tb1_J204501"
        sqlcmd += ",tb1.J204502 as tb1_J204502"
        sqlcmd += ",tb1.J204503 as tb1_J204503"
        sqlcmd += ",tb1.J204504 as tb1_J204504"
        sqlcmd += ",tb1.J204505 as tb1_J204505"
        sqlcmd += ",tb1.J204506 as tb1_J204506"
        sqlcmd += ",tb1.J204507 as tb1_J204507"
        sqlcmd += ",tb1.J204508 as tb1_J204508"
        sqlcmd += ",tb1.J204509 as tb1_J204509"
        sqlcmd += " from JISY07031 as tb1"

        ' NENDO is compared as quoted text, while TCD on the next line is compared as an unquoted
        ' number. The quoting must follow each column's type.
        sqlcmd += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' Rows are limited to the one TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, in both gikbn1 modes.
        sqlcmd += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is pasted into both halves of the OR so that only one half can be true. With
        ' gikbn1 = 0 the text reads "(HCD = X and 0 = 0) or (... and 0 = 1)", so only HCD X
        ' passes. With gikbn1 = 1 it reads "(HCD = X and 1 = 0) or (SEL = 1 and 1 = 1)", so the
        ' SEL flag in 保険者マスタ decides. If there is no master row for a TCD/HCD pair, the subquery
        ' yields NULL, NULL = 1 is not true, and the row is skipped.
        sqlcmd += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' This range applies on top of both modes. For example, with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' 100, no row can match and the function returns True without updating anything.
        sqlcmd += " and  tb1.HCD between 300 and 887"
        ' The literal 00 compares as the number 0, so only rows with DIV equal to zero are
        ' touched.
        sqlcmd += "  and  tb1.DIV = 00 "
        Try
            ' ExecuteSql2 returns an open reader. The Finally block disposes it whether the loop
            ' ends normally or throws.
            odrJ06031 = db.ExecuteSql2(sqlcmd)
            ' If no rows match, the loop is skipped and the function still reports success.
            If odrJ06031.HasRows = True Then
                Do While odrJ06031.Read = True
                    ' One UPDATE is built and run per row inside the read loop. This method opens
                    ' no transaction itself, so rows updated before a failure keep their new
                    ' values.
                    Dim NIK As String = "UPDATE JISY07031 SET "
                    ' The key columns are set to the values just read from the same row, which
                    ' leaves them as they were. NENDO and CHKKEY are quoted as text; TCD, HCD and
                    ' DIV are not.
                    NIK += " NENDO =  '" & odrJ06031("tb1_NENDO") & "'"
                    NIK += ",TCD =  " & odrJ06031("tb1_TCD")
                    NIK += ",HCD =  " & odrJ06031("tb1_HCD")
                    NIK += ",DIV =  " & odrJ06031("tb1_DIV")
                    NIK += ",CHKKEY =  '" & odrJ06031("tb1_CHKKEY") & "'"
                    ' Groups 1001 to 1004 are set to empty strings, not to 0, so these columns are
                    ' treated as text.
                    NIK += ",J100101 =  ''"
                    NIK += ",J100102 =  ''"
                    NIK += ",J100103 =  ''"
                    NIK += ",J100104 =  ''"
                    NIK += ",J100105 =  ''"
                    NIK += ",J100106 =  ''"
                    NIK += ",J100107 =  ''"
                    NIK += ",J100108 =  ''"
                    NIK += ",J100109 =  ''"
                    NIK += ",J100201 =  ''"
                    NIK += ",J100202 =  ''"
                    NIK += ",J100203 =  ''"
                    NIK += ",J100204 =  ''"
                    NIK += ",J100205 =  ''"
                    NIK += ",J100206 =  ''"
                    NIK += ",J100207 =  ''"
                    NIK += ",J100208 =  ''"
                    NIK += ",J100209 =  ''"
                    NIK += ",J100301 =  ''"
                    NIK += ",J100302 =  ''"
                    NIK += ",J100303 =  ''"
                    NIK += ",J100304 =  ''"
                    NIK += ",J100305 =  ''"
                    NIK += ",J100306 =  ''"
                    NIK += ",J100307 =  ''"
                    NIK += ",J100308 =  ''"
                    NIK += ",J100309 =  ''"
                    NIK += ",J100401 =  ''"
                    NIK += ",J100402 =  ''"
                    NIK += ",J100403 =  ''"
                    NIK += ",J100404 =  ''"
                    NIK += ",J100405 =  ''"
                    NIK += ",J100406 =  ''"
                    NIK += ",J100407 =  ''"
                    NIK += ",J100408 =  ''"
                    NIK += ",J100409 =  ''"
                    ' Group 1040 is also cleared to empty strings, unlike the numeric groups that
                    ' follow it.
                    NIK += ",J104001 =  ''"
                    NIK += ",J104002 =  ''"
                    NIK += ",J104003 =  ''"
                    NIK += ",J104004 =  ''"
                    NIK += ",J104005 =  ''"
                    NIK += ",J104006 =  ''"
                    NIK += ",J104007 =  ''"
                    NIK += ",J104008 =  ''"
                    NIK += ",J104009 =  ''"
                    ' Group 1041 is set to the number 0. The & operator turns the integer into the
                    ' text "0" inside the statement.
                    NIK += ",J104101 =  " & 0
                    NIK += ",J104102 =  " & 0
                    NIK += ",J104103 =  " & 0
                    NIK += ",J104104 =  " & 0
                    NIK += ",J104105 =  " & 0
                    NIK += ",J104106 =  " & 0
                    NIK += ",J104107 =  " & 0
                    NIK += ",J104108 =  " & 0
                    NIK += ",J104109 =  " & 0
                    ' Group 1042 is written back with the value read from this same row, so its
                    ' contents stay the same. The value is placed without quotes, so the column is
                    ' used as a number.
                    NIK += ",J104201 =  " & odrJ06031("tb1_J104201")
                    NIK += ",J104202 =  " & odrJ06031("tb1_J104202")
                    NIK += ",J104203 =  " & odrJ06031("tb1_J104203")
                    NIK += ",J104204 =  " & odrJ06031("tb1_J104204")
                    NIK += ",J104205 =  " & odrJ06031("tb1_J104205")
                    NIK += ",J104206 =  " & odrJ06031("tb1_J104206")
                    NIK += ",J104207 =  " & odrJ06031("tb1_J104207")
                    NIK += ",J104208 =  " & odrJ06031("tb1_J104208")
                    NIK += ",J104209 =  " & odrJ06031("tb1_J104209")
                    ' Group 1047 is kept in the same way, by writing back the value just read for
                    ' this row.
                    NIK += ",J104701 =  " & odrJ06031("tb1_J104701")
                    NIK += ",J104702 =  " & odrJ06031("tb1_J104702")
                    NIK += ",J104703 =  " & odrJ06031("tb1_J104703")
                    NIK += ",J104704 =  " & odrJ06031("tb1_J104704")
                    NIK += ",J104705 =  " & odrJ06031("tb1_J104705")
                    NIK += ",J104706 =  " & odrJ06031("tb1_J104706")
                    NIK += ",J104707 =  " & odrJ06031("tb1_J104707")
                    NIK += ",J104708 =  " & odrJ06031("tb1_J104708")
                    NIK += ",J104709 =  " & odrJ06031("tb1_J104709")
                    ' Group 1048 is also kept by writing back its current value, completing the
                    ' three groups this function preserves on the J1 side.
                    NIK += ",J104801 =  " & odrJ06031("tb1_J104801")
                    NIK += ",J104802 =  " & odrJ06031("tb1_J104802")
                    NIK += ",J104803 =  " & odrJ06031("tb1_J104803")
                    NIK += ",J104804 =  " & odrJ06031("tb1_J104804")
                    NIK += ",J104805 =  " & odrJ06031("tb1_J104805")
                    NIK += ",J104806 =  " & odrJ06031("tb1_J104806")
                    NIK += ",J104807 =  " & odrJ06031("tb1_J104807")
                    NIK += ",J104808 =  " & odrJ06031("tb1_J104808")
                    NIK += ",J104809 =  " & odrJ06031("tb1_J104809")
                    ' Group 1044 is set to 0, the same as 1041.
                    NIK += ",J104401 =  " & 0
                    NIK += ",J104402 =  " & 0
                    NIK += ",J104403 =  " & 0
                    NIK += ",J104404 =  " & 0
                    NIK += ",J104405 =  " & 0
                    NIK += ",J104406 =  " & 0
                    NIK += ",J104407 =  " & 0
                    NIK += ",J104408 =  " & 0
                    NIK += ",J104409 =  " & 0
                    ' Group 1045 is set to 0 as well. This completes the J1 side: 1041, 1044 and
                    ' 1045 become 0, and 1042, 1047 and 1048 keep their values.
                    NIK += ",J104501 =  " & 0
                    NIK += ",J104502 =  " & 0
                    NIK += ",J104503 =  " & 0
                    NIK += ",J104504 =  " & 0
                    NIK += ",J104505 =  " & 0
                    NIK += ",J104506 =  " & 0
                    NIK += ",J104507 =  " & 0
                    NIK += ",J104508 =  " & 0
                    NIK += ",J104509 =  " & 0
                    ' The J2 side repeats the J1 treatment. Groups 2001 to 2004 become empty
                    ' strings.
                    NIK += ",J200101 =  ''"
                    NIK += ",J200102 =  ''"
                    NIK += ",J200103 =  ''"
                    NIK += ",J200104 =  ''"
                    NIK += ",J200105 =  ''"
                    NIK += ",J200106 =  ''"
                    NIK += ",J200107 =  ''"
                    NIK += ",J200108 =  ''"
                    NIK += ",J200109 =  ''"
                    NIK += ",J200201 =  ''"
                    NIK += ",J200202 =  ''"
                    NIK += ",J200203 =  ''"
                    NIK += ",J200204 =  ''"
                    NIK += ",J200205 =  ''"
                    NIK += ",J200206 =  ''"
                    NIK += ",J200207 =  ''"
                    NIK += ",J200208 =  ''"
                    NIK += ",J200209 =  ''"
                    NIK += ",J200301 =  ''"
                    NIK += ",J200302 =  ''"
                    NIK += ",J200303 =  ''"
                    NIK += ",J200304 =  ''"
                    NIK += ",J200305 =  ''"
                    NIK += ",J200306 =  ''"
                    NIK += ",J200307 =  ''"
                    NIK += ",J200308 =  ''"
                    NIK += ",J200309 =  ''"
                    NIK += ",J200401 =  ''"
                    NIK += ",J200402 =  ''"
                    NIK += ",J200403 =  ''"
                    NIK += ",J200404 =  ''"
                    NIK += ",J200405 =  ''"
                    NIK += ",J200406 =  ''"
                    NIK += ",J200407 =  ''"
                    NIK += ",J200408 =  ''"
                    NIK += ",J200409 =  ''"
                    ' Group 2040 is cleared to empty strings, matching 1040.
                    NIK += ",J204001 =  ''"
                    NIK += ",J204002 =  ''"
                    NIK += ",J204003 =  ''"
                    NIK += ",J204004 =  ''"
                    NIK += ",J204005 =  ''"
                    NIK += ",J204006 =  ''"
                    NIK += ",J204007 =  ''"
                    NIK += ",J204008 =  ''"
                    NIK += ",J204009 =  ''"
                    ' Group 2041 is set to 0, matching 1041.
                    NIK += ",J204101 =  " & 0
                    NIK += ",J204102 =  " & 0
                    NIK += ",J204103 =  " & 0
                    NIK += ",J204104 =  " & 0
                    NIK += ",J204105 =  " & 0
                    NIK += ",J204106 =  " & 0
                    NIK += ",J204107 =  " & 0
                    NIK += ",J204108 =  " & 0
                    NIK += ",J204109 =  " & 0
                    ' Group 2042 is written back with this row's own values, matching the
                    ' treatment of 1042.
                    NIK += ",J204201 =  " & odrJ06031("tb1_J204201")
                    NIK += ",J204202 =  " & odrJ06031("tb1_J204202")
                    NIK += ",J204203 =  " & odrJ06031("tb1_J204203")
                    NIK += ",J204204 =  " & odrJ06031("tb1_J204204")
                    NIK += ",J204205 =  " & odrJ06031("tb1_J204205")
                    NIK += ",J204206 =  " & odrJ06031("tb1_J204206")
                    NIK += ",J204207 =  " & odrJ06031("tb1_J204207")
                    NIK += ",J204208 =  " & odrJ06031("tb1_J204208")
                    NIK += ",J204209 =  " & odrJ06031("tb1_J204209")
                    ' Group 2047 is kept unchanged by copying back the value read for this row.
                    NIK += ",J204701 =  " & odrJ06031("tb1_J204701")
                    NIK += ",J204702 =  " & odrJ06031("tb1_J204702")
                    NIK += ",J204703 =  " & odrJ06031("tb1_J204703")
                    NIK += ",J204704 =  " & odrJ06031("tb1_J204704")
                    NIK += ",J204705 =  " & odrJ06031("tb1_J204705")
                    NIK += ",J204706 =  " & odrJ06031("tb1_J204706")
                    NIK += ",J204707 =  " & odrJ06031("tb1_J204707")
                    NIK += ",J204708 =  " & odrJ06031("tb1_J204708")
                    NIK += ",J204709 =  " & odrJ06031("tb1_J204709")
                    ' Group 2048 is kept unchanged in the same way.
                    NIK += ",J204801 =  " & odrJ06031("tb1_J204801")
                    NIK += ",J204802 =  " & odrJ06031("tb1_J204802")
                    NIK += ",J204803 =  " & odrJ06031("tb1_J204803")
                    NIK += ",J204804 =  " & odrJ06031("tb1_J204804")
                    NIK += ",J204805 =  " & odrJ06031("tb1_J204805")
                    NIK += ",J204806 =  " & odrJ06031("tb1_J204806")
                    NIK += ",J204807 =  " & odrJ06031("tb1_J204807")
                    NIK += ",J204808 =  " & odrJ06031("tb1_J204808")
                    NIK += ",J204809 =  " & odrJ06031("tb1_J204809")
                    ' Group 2044 is set to 0, matching 1044.
                    NIK += ",J204401 =  " & 0
                    NIK += ",J204402 =  " & 0
                    NIK += ",J204403 =  " & 0
                    NIK += ",J204404 =  " & 0
                    NIK += ",J204405 =  " & 0
                    NIK += ",J204406 =  " & 0
                    NIK += ",J204407 =  " & 0
                    NIK += ",J204408 =  " & 0
                    NIK += ",J204409 =  " & 0
                    ' Group 2045 is set to 0, matching 1045, which completes the J2 side.
                    NIK += ",J204501 =  " & 0
                    NIK += ",J204502 =  " & 0
                    NIK += ",J204503 =  " & 0
                    NIK += ",J204504 =  " & 0
                    NIK += ",J204505 =  " & 0
                    NIK += ",J204506 =  " & 0
                    NIK += ",J204507 =  " & 0
                    NIK += ",J204508 =  " & 0
                    NIK += ",J204509 =  " & 0
                    ' PKSEQ from the current reader row limits each UPDATE to exactly the row that
                    ' was just read.
                    NIK += " where PKSEQ = " & odrJ06031("tb1_PKSEQ") & ";"
                    ' The statement runs once per row. A failure here goes to the Catch block, and
                    ' any rows after it are not processed.
                    db.ExecuteSql(NIK)
                Loop
            End If
            ' True is set only after every selected row has been updated, or when no rows matched.
            J06031更CL1 = True
        Catch ex As Exception
            ' The error is rethrown with the method name in front of the message, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("J06031更CL1 " & ex.Message, ex)
        Finally
            ' The reader can still be Nothing if ExecuteSql2 threw, so the check is needed before
            ' Dispose.
            If odrJ06031 IsNot Nothing Then
                odrJ06031.Dispose()
            End If
        End Try
    End Function

End Class
