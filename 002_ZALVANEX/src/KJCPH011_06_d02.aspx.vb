' Validates the numeric entries of a web page and then recomputes the page's derived totals from
' them. The text boxes are the only state: each input check rewrites its box's Text as a grouped
' whole number, or as "0" with an error flag set, and the formulas that follow parse those same
' Text values. Every input block must therefore run before the first formula. The first failing
' box, in check order, is kept for focus. The three message boxes are passed through cm.StrCut
' with their MaxLength. The Boolean result reports only whether every input parsed; the boxes are
' rewritten either way.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class GC0画61
    Inherits System.Web.UI.Page

    ''' --------------------------------------------------
    ''' <summary>
    ''' 入力チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function Gamen_Check() As Boolean

        ' Assigning to the function name sets the value returned when the function ends. The
        ' result therefore stays False on any path that leaves early, and only the closing
        ' assignment, after every check and formula has run, turns it to True.
        Gamen_Check = False

        ' IsErr becomes True at the first failed input and is never set back to False during the
        ' call. It also works as the guard that keeps Errbox pointing at the earliest failure and
        ' not a later one.
        Dim IsErr As Boolean = False                    ' エラーフラグ
        ' Errbox holds the box that receives focus when the check fails. It is set at most once
        ' per call, to the first failing field in the order the blocks run, and stays Nothing when
        ' every input parses. The focus call at the end runs only when IsErr is True, which is the
        ' only time Errbox was set.
        Dim Errbox As TextBox = Nothing                 ' エラーオブジェクト

        '----------------------------------------------
        ' 入力値のデータチェックを行う
        '----------------------------------------------
        '========項目「C001」========
        C001.Text = StrConv(C001.Text, vbNarrow)
        ' StrConv with vbNarrow turns full-width digits, commas, points and minus signs into
        ' half-width before the test, so full-width entry is accepted. A blank field fails
        ' Decimal.TryParse, so every amount must be filled in; blank is not read as zero. Text formatted
        ' with group commas on an earlier postback, such as "1,234", passes the test again.
        If Not Decimal.TryParse(C001.Text, Nothing) Then
            ' A rejected value is replaced with 0, which shows as "0", instead of being left as
            ' typed. The formulas after the checks call Decimal.Parse on these same Text values,
            ' and Decimal.Parse throws on text it cannot read. The reset lets every total be
            ' computed with the bad field counted as zero. For example, C001 typed as "12a"
            ' becomes "0" and adds nothing to C025.
            C001.Text = 0
            ' Only the first failure is recorded for focus. A later failure is still reset to "0"
            ' in its own block but leaves Errbox unchanged, so if C001 and C003 are both bad,
            ' focus goes to C001.
            If IsErr = False Then
                IsErr = True
                ' Errbox refers to the control itself, not to its text, so the later focus call
                ' still targets this box after its Text has been rewritten to "0".
                Errbox = C001
            End If
        Else
            ' The format has no decimal point, so any fraction is rounded to a whole number:
            ' "1234.56" is rewritten as "1,235". The "0" as the last placeholder keeps zero
            ' visible as "0" instead of an empty string, which Decimal.Parse in the formulas could
            ' not read. The nine-placeholder pattern does not cap the size, because extra integer
            ' digits are still written: 1234567890 becomes "1,234,567,890". C001 is one of the
            ' four addends of C025, with C094, C019 and C099.
            C001.Text = String.Format("{0:###,###,##0}", CDec(C001.Text))
        End If

        '========項目「C002」========
        C002.Text = StrConv(C002.Text, vbNarrow)
        ' C002 feeds two derived fields. It is the starting value of C004, from which C003 and
        ' C006 are subtracted, and one of the three addends of C026, with C020 and C100. Example:
        ' C002 = 1,000, C003 = 300 and C006 = 200 give C004 = "500". A value beyond the Decimal
        ' range also fails TryParse and is handled as a bad entry.
        If Not Decimal.TryParse(C002.Text, Nothing) Then
            ' With "0" in place, a rejected C002 makes C004 the negative sum of the other two
            ' terms: 0 - 300 - 200 gives "-500". That figure is still written to C004 even though
            ' the function returns False.
            C002.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C002
            End If
        Else
            ' Rounding happens here, before any formula reads the value, so derived fields work on
            ' the whole numbers shown on screen. An entry of 10.4 is stored as "10", and C004 and
            ' C026 both use 10, not 10.4.
            C002.Text = String.Format("{0:###,###,###,##0}", CDec(C002.Text))
        End If

        '========項目「C003」========
        C003.Text = StrConv(C003.Text, vbNarrow)
        ' Decimal.TryParse with no style argument accepts surrounding spaces, one leading or
        ' trailing sign, a decimal point and group separators. " 300 " passes and is rewritten as
        ' "300", while "(300)" or "1E3" fail and become "0". C003 is subtracted in C004 and added
        ' into C027, with C095, C021 and C101, so one entry lowers one derived figure and raises
        ' another.
        If Not Decimal.TryParse(C003.Text, Nothing) Then
            C003.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C003
            End If
        Else
            C003.Text = String.Format("{0:###,###,###,##0}", CDec(C003.Text))
        End If

        '========項目「C006」========
        C006.Text = StrConv(C006.Text, vbNarrow)
        ' C006 is the last term subtracted in C004 and an addend of C030, with C098, C024 and
        ' C104. A negative entry is accepted, so C006 = -200 raises C004 by 200 instead of
        ' lowering it.
        If Not Decimal.TryParse(C006.Text, Nothing) Then
            C006.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C006
            End If
        Else
            C006.Text = String.Format("{0:###,###,###,##0}", CDec(C006.Text))
        End If

        '========項目「C181」========
        C181.Text = StrConv(C181.Text, vbNarrow)
        ' The check order does not follow the numbering: C181 through C186 are checked before
        ' C094, and C007 comes later still. Because Errbox is set only for the earliest failure,
        ' this order, not the page layout, decides which box gets focus when several entries are
        ' wrong.
        If Not Decimal.TryParse(C181.Text, Nothing) Then
            C181.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C181
            End If
        Else
            C181.Text = String.Format("{0:###,###,##0}", CDec(C181.Text))
        End If

        '========項目「C182」========
        C182.Text = StrConv(C182.Text, vbNarrow)
        ' C182 - C183 - C186 produces C184 after all inputs are checked. Example: 5,000, 1,200 and
        ' 800 give C184 = "3,000".
        If Not Decimal.TryParse(C182.Text, Nothing) Then
            C182.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C182
            End If
        Else
            C182.Text = String.Format("{0:###,###,###,##0}", CDec(C182.Text))
        End If

        '========項目「C183」========
        C183.Text = StrConv(C183.Text, vbNarrow)
        ' A failure in C183 resets it to "0", so C184 is computed as C182 - 0 - C186, and the box
        ' keeps focus only if nothing earlier failed.
        If Not Decimal.TryParse(C183.Text, Nothing) Then
            C183.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C183
            End If
        Else
            C183.Text = String.Format("{0:###,###,###,##0}", CDec(C183.Text))
        End If

        '========項目「C186」========
        C186.Text = StrConv(C186.Text, vbNarrow)
        If Not Decimal.TryParse(C186.Text, Nothing) Then
            C186.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C186
            End If
        Else
            C186.Text = String.Format("{0:###,###,###,##0}", CDec(C186.Text))
        End If

        '========項目「C094」========
        C094.Text = StrConv(C094.Text, vbNarrow)
        ' C094 is one of the addends of C025, with C001, C019 and C099. C025 uses the
        ' nine-placeholder pattern like these fields, but the width of the pattern makes no
        ' difference to the text produced for any whole number.
        If Not Decimal.TryParse(C094.Text, Nothing) Then
            C094.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C094
            End If
        Else
            C094.Text = String.Format("{0:###,###,##0}", CDec(C094.Text))
        End If

        '========項目「C095」========
        C095.Text = StrConv(C095.Text, vbNarrow)
        ' C095 has no field from which it is subtracted: C096 is computed as 0 - C095 - C098,
        ' which is the negation of their sum. Example: C095 = 300 and C098 = 200 give C096 =
        ' "-500". C095 is also one of the addends of C027.
        If Not Decimal.TryParse(C095.Text, Nothing) Then
            C095.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C095
            End If
        Else
            C095.Text = String.Format("{0:###,###,###,##0}", CDec(C095.Text))
        End If

        '========項目「C098」========
        C098.Text = StrConv(C098.Text, vbNarrow)
        ' C098 is the second term subtracted in C096 and an addend of C030, with C006, C024 and
        ' C104. Through C096 it also lowers C028.
        If Not Decimal.TryParse(C098.Text, Nothing) Then
            C098.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C098
            End If
        Else
            C098.Text = String.Format("{0:###,###,###,##0}", CDec(C098.Text))
        End If

        '========項目「C007」========
        C007.Text = StrConv(C007.Text, vbNarrow)
        ' C007 begins the six-field sum C019, with C013, C510, C515, C520 and C525. C019 in turn
        ' feeds C025, so a change here moves both totals.
        If Not Decimal.TryParse(C007.Text, Nothing) Then
            C007.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C007
            End If
        Else
            C007.Text = String.Format("{0:###,###,##0}", CDec(C007.Text))
        End If

        '========項目「C008」========
        C008.Text = StrConv(C008.Text, vbNarrow)
        ' C008 is the starting value of C010 (C008 - C009 - C012) and the first addend of C020.
        ' C020 adds the starting field of each of six groups: C008, C014, C511, C516, C521 and
        ' C526. C020 then joins C026.
        If Not Decimal.TryParse(C008.Text, Nothing) Then
            C008.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C008
            End If
        Else
            C008.Text = String.Format("{0:###,###,###,##0}", CDec(C008.Text))
        End If

        '========項目「C009」========
        C009.Text = StrConv(C009.Text, vbNarrow)
        ' C009 is subtracted in C010 and summed into C021 with C015, C512, C517, C522 and C527.
        ' C021 then goes into C027.
        If Not Decimal.TryParse(C009.Text, Nothing) Then
            C009.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C009
            End If
        Else
            C009.Text = String.Format("{0:###,###,###,##0}", CDec(C009.Text))
        End If

        '========項目「C012」========
        C012.Text = StrConv(C012.Text, vbNarrow)
        ' C012 is the third term of C010 and the first addend of C024, whose total reaches C030.
        ' Example: C008 = 900, C009 = 100 and C012 = 50 give C010 = "750". C010 is then added into
        ' C022 and from there into C028.
        If Not Decimal.TryParse(C012.Text, Nothing) Then
            C012.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C012
            End If
        Else
            C012.Text = String.Format("{0:###,###,###,##0}", CDec(C012.Text))
        End If

        '========項目「C510」========
        C510.Text = StrConv(C510.Text, vbNarrow)
        ' C510, like C007, C013, C515, C520 and C525, enters only C019 and, through it, C025.
        If Not Decimal.TryParse(C510.Text, Nothing) Then
            C510.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C510
            End If
        Else
            C510.Text = String.Format("{0:###,###,##0}", CDec(C510.Text))
        End If

        '========項目「C511」========
        C511.Text = StrConv(C511.Text, vbNarrow)
        ' C511 starts C513 (C511 - C512 - C514) and is part of C020. C513 reaches C022 and then
        ' C028, while C020 reaches C026. An entry here therefore changes C513, C020, C022, C026
        ' and C028.
        If Not Decimal.TryParse(C511.Text, Nothing) Then
            C511.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C511
            End If
        Else
            C511.Text = String.Format("{0:###,###,###,##0}", CDec(C511.Text))
        End If

        '========項目「C512」========
        C512.Text = StrConv(C512.Text, vbNarrow)
        ' C512 is subtracted in C513 and added into C021, so it also moves C027 through C021.
        If Not Decimal.TryParse(C512.Text, Nothing) Then
            C512.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C512
            End If
        Else
            C512.Text = String.Format("{0:###,###,###,##0}", CDec(C512.Text))
        End If

        '========項目「C514」========
        C514.Text = StrConv(C514.Text, vbNarrow)
        ' C514 is subtracted in C513 and added into C024. A positive entry therefore lowers C022
        ' through C513 while raising C030 through C024.
        If Not Decimal.TryParse(C514.Text, Nothing) Then
            C514.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C514
            End If
        Else
            C514.Text = String.Format("{0:###,###,###,##0}", CDec(C514.Text))
        End If

        '========項目「C515」========
        C515.Text = StrConv(C515.Text, vbNarrow)
        ' The same five-field group repeats for C515 to C519, C520 to C524 and C525 to C529. The
        ' first field joins C019. The second starts a difference and also joins C020, the third is
        ' subtracted and joins C021, and the fifth is subtracted and joins C024. The difference
        ' itself takes the fourth number and joins C022.
        If Not Decimal.TryParse(C515.Text, Nothing) Then
            C515.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C515
            End If
        Else
            C515.Text = String.Format("{0:###,###,##0}", CDec(C515.Text))
        End If

        '========項目「C516」========
        C516.Text = StrConv(C516.Text, vbNarrow)
        ' C516 - C517 - C519 produces C518, which joins C022. C516 itself is added into C020.
        If Not Decimal.TryParse(C516.Text, Nothing) Then
            C516.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C516
            End If
        Else
            C516.Text = String.Format("{0:###,###,###,##0}", CDec(C516.Text))
        End If

        '========項目「C517」========
        C517.Text = StrConv(C517.Text, vbNarrow)
        ' C517 is subtracted in C518 and added into C021. Example: C516 = 600, C517 = 150 and C519
        ' = 50 give C518 = "400".
        If Not Decimal.TryParse(C517.Text, Nothing) Then
            C517.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C517
            End If
        Else
            C517.Text = String.Format("{0:###,###,###,##0}", CDec(C517.Text))
        End If

        '========項目「C519」========
        C519.Text = StrConv(C519.Text, vbNarrow)
        ' C519 closes C518 and is added into C024.
        If Not Decimal.TryParse(C519.Text, Nothing) Then
            C519.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C519
            End If
        Else
            C519.Text = String.Format("{0:###,###,###,##0}", CDec(C519.Text))
        End If

        '========項目「C520」========
        C520.Text = StrConv(C520.Text, vbNarrow)
        ' C520 through C524 follow the same pattern: C520 joins C019, and C521 - C522 - C524
        ' produces C523.
        If Not Decimal.TryParse(C520.Text, Nothing) Then
            C520.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C520
            End If
        Else
            C520.Text = String.Format("{0:###,###,##0}", CDec(C520.Text))
        End If

        '========項目「C521」========
        C521.Text = StrConv(C521.Text, vbNarrow)
        ' C521 is the starting value of C523 and an addend of C020.
        If Not Decimal.TryParse(C521.Text, Nothing) Then
            C521.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C521
            End If
        Else
            C521.Text = String.Format("{0:###,###,###,##0}", CDec(C521.Text))
        End If

        '========項目「C522」========
        C522.Text = StrConv(C522.Text, vbNarrow)
        If Not Decimal.TryParse(C522.Text, Nothing) Then
            C522.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C522
            End If
        Else
            C522.Text = String.Format("{0:###,###,###,##0}", CDec(C522.Text))
        End If

        '========項目「C524」========
        C524.Text = StrConv(C524.Text, vbNarrow)
        ' C524 is the last term of C523 and an addend of C024.
        If Not Decimal.TryParse(C524.Text, Nothing) Then
            C524.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C524
            End If
        Else
            C524.Text = String.Format("{0:###,###,###,##0}", CDec(C524.Text))
        End If

        '========項目「C525」========
        C525.Text = StrConv(C525.Text, vbNarrow)
        ' C525 is the last addend of C019, and C526 - C527 - C529 produces C528.
        If Not Decimal.TryParse(C525.Text, Nothing) Then
            C525.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C525
            End If
        Else
            C525.Text = String.Format("{0:###,###,##0}", CDec(C525.Text))
        End If

        '========項目「C526」========
        C526.Text = StrConv(C526.Text, vbNarrow)
        ' C526 starts C528 and is the last addend of C020.
        If Not Decimal.TryParse(C526.Text, Nothing) Then
            C526.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C526
            End If
        Else
            C526.Text = String.Format("{0:###,###,###,##0}", CDec(C526.Text))
        End If

        '========項目「C527」========
        C527.Text = StrConv(C527.Text, vbNarrow)
        If Not Decimal.TryParse(C527.Text, Nothing) Then
            C527.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C527
            End If
        Else
            C527.Text = String.Format("{0:###,###,###,##0}", CDec(C527.Text))
        End If

        '========項目「C529」========
        C529.Text = StrConv(C529.Text, vbNarrow)
        ' C529 closes C528 and is the last addend of C024. Both totals are computed only after
        ' every input block has run, so the position of this block has no effect on them.
        If Not Decimal.TryParse(C529.Text, Nothing) Then
            C529.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C529
            End If
        Else
            C529.Text = String.Format("{0:###,###,###,##0}", CDec(C529.Text))
        End If

        '========項目「C013」========
        C013.Text = StrConv(C013.Text, vbNarrow)
        ' C013 through C018 are checked after the C510 to C529 groups even though C016 is the
        ' second addend of C022. Every input block runs before the first formula, so check order
        ' affects only which failure gets focus.
        If Not Decimal.TryParse(C013.Text, Nothing) Then
            C013.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C013
            End If
        Else
            C013.Text = String.Format("{0:###,###,##0}", CDec(C013.Text))
        End If

        '========項目「C014」========
        C014.Text = StrConv(C014.Text, vbNarrow)
        ' C014 starts C016 and is added into C020. Example: C014 = 2,000, C015 = 500 and C018 =
        ' 100 give C016 = "1,400", which is then added into C022.
        If Not Decimal.TryParse(C014.Text, Nothing) Then
            C014.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C014
            End If
        Else
            C014.Text = String.Format("{0:###,###,###,##0}", CDec(C014.Text))
        End If

        '========項目「C015」========
        C015.Text = StrConv(C015.Text, vbNarrow)
        ' C015 is subtracted in C016 and added into C021.
        If Not Decimal.TryParse(C015.Text, Nothing) Then
            C015.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C015
            End If
        Else
            C015.Text = String.Format("{0:###,###,###,##0}", CDec(C015.Text))
        End If

        '========項目「C018」========
        C018.Text = StrConv(C018.Text, vbNarrow)
        ' C018 closes C016 and is added into C024, and through C024 it reaches C030.
        If Not Decimal.TryParse(C018.Text, Nothing) Then
            C018.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C018
            End If
        Else
            C018.Text = String.Format("{0:###,###,###,##0}", CDec(C018.Text))
        End If

        '========項目「C144」========
        C144.Text = StrConv(C144.Text, vbNarrow)
        ' A bad entry in C144 still makes the function return False and can take the focus, like
        ' any other input.
        If Not Decimal.TryParse(C144.Text, Nothing) Then
            C144.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C144
            End If
        Else
            C144.Text = String.Format("{0:###,###,##0}", CDec(C144.Text))
        End If

        '========項目「C145」========
        C145.Text = StrConv(C145.Text, vbNarrow)
        ' C145, C146 and C150 produce C147 as C145 - C146 - C150.
        If Not Decimal.TryParse(C145.Text, Nothing) Then
            C145.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C145
            End If
        Else
            C145.Text = String.Format("{0:###,###,###,##0}", CDec(C145.Text))
        End If

        '========項目「C146」========
        C146.Text = StrConv(C146.Text, vbNarrow)
        If Not Decimal.TryParse(C146.Text, Nothing) Then
            C146.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C146
            End If
        Else
            C146.Text = String.Format("{0:###,###,###,##0}", CDec(C146.Text))
        End If

        '========項目「C150」========
        C150.Text = StrConv(C150.Text, vbNarrow)
        ' C150 is the last term subtracted in C147.
        If Not Decimal.TryParse(C150.Text, Nothing) Then
            C150.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C150
            End If
        Else
            C150.Text = String.Format("{0:###,###,###,##0}", CDec(C150.Text))
        End If

        '========項目「C099」========
        C099.Text = StrConv(C099.Text, vbNarrow)
        ' C099 is the last addend of C025, after C001, C094 and C019.
        If Not Decimal.TryParse(C099.Text, Nothing) Then
            C099.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C099
            End If
        Else
            C099.Text = String.Format("{0:###,###,##0}", CDec(C099.Text))
        End If

        '========項目「C100」========
        C100.Text = StrConv(C100.Text, vbNarrow)
        ' C100 starts C102 (C100 - C101 - C104) and is added into C026. C102 then joins C028.
        If Not Decimal.TryParse(C100.Text, Nothing) Then
            C100.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C100
            End If
        Else
            C100.Text = String.Format("{0:###,###,###,##0}", CDec(C100.Text))
        End If

        '========項目「C101」========
        C101.Text = StrConv(C101.Text, vbNarrow)
        ' C101 is subtracted in C102 and added into C027, the same double role C003 has for C004
        ' and C027.
        If Not Decimal.TryParse(C101.Text, Nothing) Then
            C101.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C101
            End If
        Else
            C101.Text = String.Format("{0:###,###,###,##0}", CDec(C101.Text))
        End If

        '========項目「C104」========
        C104.Text = StrConv(C104.Text, vbNarrow)
        ' C104 closes both C102 and C030, so a positive entry lowers C028 through C102 and raises
        ' C030.
        If Not Decimal.TryParse(C104.Text, Nothing) Then
            C104.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C104
            End If
        Else
            C104.Text = String.Format("{0:###,###,###,##0}", CDec(C104.Text))
        End If

        '========項目「C530」========
        C530.Text = StrConv(C530.Text, vbNarrow)
        ' C530, C540, C544 and C549 are summed into C554, which uses the nine-placeholder pattern.
        If Not Decimal.TryParse(C530.Text, Nothing) Then
            C530.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C530
            End If
        Else
            C530.Text = String.Format("{0:###,###,##0}", CDec(C530.Text))
        End If

        '========項目「C531」========
        C531.Text = StrConv(C531.Text, vbNarrow)
        ' C531 starts C533 (C531 - C532 - C534) and is added into C555, with C545 and C550. C533
        ' is then added into C557.
        If Not Decimal.TryParse(C531.Text, Nothing) Then
            C531.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C531
            End If
        Else
            C531.Text = String.Format("{0:###,###,###,##0}", CDec(C531.Text))
        End If

        '========項目「C532」========
        C532.Text = StrConv(C532.Text, vbNarrow)
        ' C532 is subtracted in C533 and added into C556, with C541, C546 and C551.
        If Not Decimal.TryParse(C532.Text, Nothing) Then
            C532.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C532
            End If
        Else
            C532.Text = String.Format("{0:###,###,###,##0}", CDec(C532.Text))
        End If

        '========項目「C534」========
        C534.Text = StrConv(C534.Text, vbNarrow)
        ' C534 is subtracted in C533 and added into C558, with C543, C548 and C553.
        If Not Decimal.TryParse(C534.Text, Nothing) Then
            C534.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C534
            End If
        Else
            C534.Text = String.Format("{0:###,###,###,##0}", CDec(C534.Text))
        End If

        '========項目「C535」========
        C535.Text = StrConv(C535.Text, vbNarrow)
        ' A failure in C535 is counted like any other: the box becomes "0", focus goes to it if it
        ' is the first failure, and the result is False.
        If Not Decimal.TryParse(C535.Text, Nothing) Then
            C535.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C535
            End If
        Else
            C535.Text = String.Format("{0:###,###,##0}", CDec(C535.Text))
        End If

        '========項目「C536」========
        C536.Text = StrConv(C536.Text, vbNarrow)
        ' C536 - C537 - C539 yields C538.
        If Not Decimal.TryParse(C536.Text, Nothing) Then
            C536.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C536
            End If
        Else
            C536.Text = String.Format("{0:###,###,###,##0}", CDec(C536.Text))
        End If

        '========項目「C537」========
        C537.Text = StrConv(C537.Text, vbNarrow)
        If Not Decimal.TryParse(C537.Text, Nothing) Then
            C537.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C537
            End If
        Else
            C537.Text = String.Format("{0:###,###,###,##0}", CDec(C537.Text))
        End If

        '========項目「C539」========
        C539.Text = StrConv(C539.Text, vbNarrow)
        ' C539 is the last term subtracted in C538.
        If Not Decimal.TryParse(C539.Text, Nothing) Then
            C539.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C539
            End If
        Else
            C539.Text = String.Format("{0:###,###,###,##0}", CDec(C539.Text))
        End If

        '========項目「C540」========
        C540.Text = StrConv(C540.Text, vbNarrow)
        ' C540 is the second addend of C554.
        If Not Decimal.TryParse(C540.Text, Nothing) Then
            C540.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C540
            End If
        Else
            C540.Text = String.Format("{0:###,###,##0}", CDec(C540.Text))
        End If

        '========項目「C541」========
        C541.Text = StrConv(C541.Text, vbNarrow)
        ' Like C095, C541 has no field it is subtracted from: C542 is 0 - C541 - C543, so C541 =
        ' 40 and C543 = 60 give C542 = "-100". C541 is also added into C556.
        If Not Decimal.TryParse(C541.Text, Nothing) Then
            C541.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C541
            End If
        Else
            C541.Text = String.Format("{0:###,###,###,##0}", CDec(C541.Text))
        End If

        '========項目「C543」========
        C543.Text = StrConv(C543.Text, vbNarrow)
        ' C543 is subtracted in C542 and added into C558.
        If Not Decimal.TryParse(C543.Text, Nothing) Then
            C543.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C543
            End If
        Else
            C543.Text = String.Format("{0:###,###,###,##0}", CDec(C543.Text))
        End If

        '========項目「C544」========
        C544.Text = StrConv(C544.Text, vbNarrow)
        ' C544 is the third addend of C554.
        If Not Decimal.TryParse(C544.Text, Nothing) Then
            C544.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C544
            End If
        Else
            C544.Text = String.Format("{0:###,###,##0}", CDec(C544.Text))
        End If

        '========項目「C545」========
        C545.Text = StrConv(C545.Text, vbNarrow)
        ' C545 starts C547 (C545 - C546 - C548) and is added into C555.
        If Not Decimal.TryParse(C545.Text, Nothing) Then
            C545.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C545
            End If
        Else
            C545.Text = String.Format("{0:###,###,###,##0}", CDec(C545.Text))
        End If

        '========項目「C546」========
        C546.Text = StrConv(C546.Text, vbNarrow)
        ' C546 is subtracted in C547 and added into C556.
        If Not Decimal.TryParse(C546.Text, Nothing) Then
            C546.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C546
            End If
        Else
            C546.Text = String.Format("{0:###,###,###,##0}", CDec(C546.Text))
        End If

        '========項目「C548」========
        C548.Text = StrConv(C548.Text, vbNarrow)
        ' C548 closes C547 and is added into C558.
        If Not Decimal.TryParse(C548.Text, Nothing) Then
            C548.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C548
            End If
        Else
            C548.Text = String.Format("{0:###,###,###,##0}", CDec(C548.Text))
        End If

        '========項目「C627」========
        C627.Text = StrConv(C627.Text, vbNarrow)
        ' C627 to C631 are checked between C548 and C549. C630 is computed as C628 - C629 - C631.
        If Not Decimal.TryParse(C627.Text, Nothing) Then
            C627.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C627
            End If
        Else
            C627.Text = String.Format("{0:###,###,##0}", CDec(C627.Text))
        End If

        '========項目「C628」========
        C628.Text = StrConv(C628.Text, vbNarrow)
        ' C628 is the starting value of C630.
        If Not Decimal.TryParse(C628.Text, Nothing) Then
            C628.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C628
            End If
        Else
            C628.Text = String.Format("{0:###,###,###,##0}", CDec(C628.Text))
        End If

        '========項目「C629」========
        C629.Text = StrConv(C629.Text, vbNarrow)
        If Not Decimal.TryParse(C629.Text, Nothing) Then
            C629.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C629
            End If
        Else
            C629.Text = String.Format("{0:###,###,###,##0}", CDec(C629.Text))
        End If

        '========項目「C631」========
        C631.Text = StrConv(C631.Text, vbNarrow)
        If Not Decimal.TryParse(C631.Text, Nothing) Then
            C631.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C631
            End If
        Else
            C631.Text = String.Format("{0:###,###,###,##0}", CDec(C631.Text))
        End If

        '========項目「C549」========
        C549.Text = StrConv(C549.Text, vbNarrow)
        ' C549 is the last addend of C554.
        If Not Decimal.TryParse(C549.Text, Nothing) Then
            C549.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C549
            End If
        Else
            C549.Text = String.Format("{0:###,###,##0}", CDec(C549.Text))
        End If

        '========項目「C550」========
        C550.Text = StrConv(C550.Text, vbNarrow)
        ' C550 starts C552 (C550 - C551 - C553) and is added into C555. C552 then goes into C557.
        If Not Decimal.TryParse(C550.Text, Nothing) Then
            C550.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C550
            End If
        Else
            C550.Text = String.Format("{0:###,###,###,##0}", CDec(C550.Text))
        End If

        '========項目「C551」========
        C551.Text = StrConv(C551.Text, vbNarrow)
        ' C551 is subtracted in C552 and added into C556.
        If Not Decimal.TryParse(C551.Text, Nothing) Then
            C551.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C551
            End If
        Else
            C551.Text = String.Format("{0:###,###,###,##0}", CDec(C551.Text))
        End If

        '========項目「C553」========
        C553.Text = StrConv(C553.Text, vbNarrow)
        ' C553 closes C552 and is the last addend of C558.
        If Not Decimal.TryParse(C553.Text, Nothing) Then
            C553.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C553
            End If
        Else
            C553.Text = String.Format("{0:###,###,###,##0}", CDec(C553.Text))
        End If

        '========項目「C187」========
        C187.Text = StrConv(C187.Text, vbNarrow)
        ' C187 to C233 form another block of the same shape. C187, C199, C216 and C228 make C234;
        ' C188, C217 and C229 make C235; and the differences C190, C201, C219 and C231 make C237.
        If Not Decimal.TryParse(C187.Text, Nothing) Then
            C187.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C187
            End If
        Else
            C187.Text = String.Format("{0:###,###,##0}", CDec(C187.Text))
        End If

        '========項目「C188」========
        C188.Text = StrConv(C188.Text, vbNarrow)
        ' C188 starts C190 (C188 - C189 - C192) and is added into C235.
        If Not Decimal.TryParse(C188.Text, Nothing) Then
            C188.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C188
            End If
        Else
            C188.Text = String.Format("{0:###,###,###,##0}", CDec(C188.Text))
        End If

        '========項目「C189」========
        C189.Text = StrConv(C189.Text, vbNarrow)
        ' C189 is subtracted in C190 and added into C236, with C200, C218 and C230.
        If Not Decimal.TryParse(C189.Text, Nothing) Then
            C189.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C189
            End If
        Else
            C189.Text = String.Format("{0:###,###,###,##0}", CDec(C189.Text))
        End If

        '========項目「C192」========
        C192.Text = StrConv(C192.Text, vbNarrow)
        ' C192 closes C190 and is an addend of C239, with C203, C221 and C233.
        If Not Decimal.TryParse(C192.Text, Nothing) Then
            C192.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C192
            End If
        Else
            C192.Text = String.Format("{0:###,###,###,##0}", CDec(C192.Text))
        End If

        '========項目「C193」========
        C193.Text = StrConv(C193.Text, vbNarrow)
        ' C193 is checked and reformatted here, and a failure counts toward the False result.
        If Not Decimal.TryParse(C193.Text, Nothing) Then
            C193.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C193
            End If
        Else
            C193.Text = String.Format("{0:###,###,##0}", CDec(C193.Text))
        End If

        '========項目「C194」========
        C194.Text = StrConv(C194.Text, vbNarrow)
        ' C194 - C195 - C198 gives C196.
        If Not Decimal.TryParse(C194.Text, Nothing) Then
            C194.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C194
            End If
        Else
            C194.Text = String.Format("{0:###,###,###,##0}", CDec(C194.Text))
        End If

        '========項目「C195」========
        C195.Text = StrConv(C195.Text, vbNarrow)
        If Not Decimal.TryParse(C195.Text, Nothing) Then
            C195.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C195
            End If
        Else
            C195.Text = String.Format("{0:###,###,###,##0}", CDec(C195.Text))
        End If

        '========項目「C198」========
        C198.Text = StrConv(C198.Text, vbNarrow)
        ' C198 is the last term subtracted in C196.
        If Not Decimal.TryParse(C198.Text, Nothing) Then
            C198.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C198
            End If
        Else
            C198.Text = String.Format("{0:###,###,###,##0}", CDec(C198.Text))
        End If

        '========項目「C199」========
        C199.Text = StrConv(C199.Text, vbNarrow)
        ' C199 is the second addend of C234.
        If Not Decimal.TryParse(C199.Text, Nothing) Then
            C199.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C199
            End If
        Else
            C199.Text = String.Format("{0:###,###,##0}", CDec(C199.Text))
        End If

        '========項目「C200」========
        C200.Text = StrConv(C200.Text, vbNarrow)
        ' C200 is in the difference that starts from zero, C201 = 0 - C200 - C203, and is also an
        ' addend of C236. Example: C200 = 70 and C203 = 30 give C201 = "-100".
        If Not Decimal.TryParse(C200.Text, Nothing) Then
            C200.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C200
            End If
        Else
            C200.Text = String.Format("{0:###,###,###,##0}", CDec(C200.Text))
        End If

        '========項目「C203」========
        C203.Text = StrConv(C203.Text, vbNarrow)
        ' C203 closes C201 and is added into C239.
        If Not Decimal.TryParse(C203.Text, Nothing) Then
            C203.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C203
            End If
        Else
            C203.Text = String.Format("{0:###,###,###,##0}", CDec(C203.Text))
        End If

        '========項目「C216」========
        C216.Text = StrConv(C216.Text, vbNarrow)
        ' C216 is the third addend of C234.
        If Not Decimal.TryParse(C216.Text, Nothing) Then
            C216.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C216
            End If
        Else
            C216.Text = String.Format("{0:###,###,##0}", CDec(C216.Text))
        End If

        '========項目「C217」========
        C217.Text = StrConv(C217.Text, vbNarrow)
        ' C217 starts C219 (C217 - C218 - C221) and is added into C235.
        If Not Decimal.TryParse(C217.Text, Nothing) Then
            C217.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C217
            End If
        Else
            C217.Text = String.Format("{0:###,###,###,##0}", CDec(C217.Text))
        End If

        '========項目「C218」========
        C218.Text = StrConv(C218.Text, vbNarrow)
        ' C218 is subtracted in C219 and added into C236.
        If Not Decimal.TryParse(C218.Text, Nothing) Then
            C218.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C218
            End If
        Else
            C218.Text = String.Format("{0:###,###,###,##0}", CDec(C218.Text))
        End If

        '========項目「C221」========
        C221.Text = StrConv(C221.Text, vbNarrow)
        ' C221 closes C219 and is added into C239.
        If Not Decimal.TryParse(C221.Text, Nothing) Then
            C221.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C221
            End If
        Else
            C221.Text = String.Format("{0:###,###,###,##0}", CDec(C221.Text))
        End If

        '========項目「C222」========
        C222.Text = StrConv(C222.Text, vbNarrow)
        If Not Decimal.TryParse(C222.Text, Nothing) Then
            C222.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C222
            End If
        Else
            C222.Text = String.Format("{0:###,###,##0}", CDec(C222.Text))
        End If

        '========項目「C223」========
        C223.Text = StrConv(C223.Text, vbNarrow)
        ' C223 - C224 - C227 produces C225.
        If Not Decimal.TryParse(C223.Text, Nothing) Then
            C223.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C223
            End If
        Else
            C223.Text = String.Format("{0:###,###,###,##0}", CDec(C223.Text))
        End If

        '========項目「C224」========
        C224.Text = StrConv(C224.Text, vbNarrow)
        If Not Decimal.TryParse(C224.Text, Nothing) Then
            C224.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C224
            End If
        Else
            C224.Text = String.Format("{0:###,###,###,##0}", CDec(C224.Text))
        End If

        '========項目「C227」========
        C227.Text = StrConv(C227.Text, vbNarrow)
        If Not Decimal.TryParse(C227.Text, Nothing) Then
            C227.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C227
            End If
        Else
            C227.Text = String.Format("{0:###,###,###,##0}", CDec(C227.Text))
        End If

        '========項目「C228」========
        C228.Text = StrConv(C228.Text, vbNarrow)
        ' C228 is the last addend of C234.
        If Not Decimal.TryParse(C228.Text, Nothing) Then
            C228.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C228
            End If
        Else
            C228.Text = String.Format("{0:###,###,##0}", CDec(C228.Text))
        End If

        '========項目「C229」========
        C229.Text = StrConv(C229.Text, vbNarrow)
        ' C229 starts C231 (C229 - C230 - C233) and is added into C235.
        If Not Decimal.TryParse(C229.Text, Nothing) Then
            C229.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C229
            End If
        Else
            C229.Text = String.Format("{0:###,###,###,##0}", CDec(C229.Text))
        End If

        '========項目「C230」========
        C230.Text = StrConv(C230.Text, vbNarrow)
        ' C230 is subtracted in C231 and added into C236.
        If Not Decimal.TryParse(C230.Text, Nothing) Then
            C230.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C230
            End If
        Else
            C230.Text = String.Format("{0:###,###,###,##0}", CDec(C230.Text))
        End If

        '========項目「C233」========
        C233.Text = StrConv(C233.Text, vbNarrow)
        ' C233 closes both C231 and C239.
        If Not Decimal.TryParse(C233.Text, Nothing) Then
            C233.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C233
            End If
        Else
            C233.Text = String.Format("{0:###,###,###,##0}", CDec(C233.Text))
        End If

        '========項目「C241」========
        C241.Text = StrConv(C241.Text, vbNarrow)
        ' C241 to C287 repeat the same layout for C288 to C293. C241, C253, C270 and C282 sum into
        ' C288; C242, C271 and C283 into C289; C243, C254, C272 and C284 into C290; C246, C257,
        ' C275 and C287 into C293; and the differences C244, C255, C273 and C285 into C291.
        If Not Decimal.TryParse(C241.Text, Nothing) Then
            C241.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C241
            End If
        Else
            C241.Text = String.Format("{0:###,###,##0}", CDec(C241.Text))
        End If

        '========項目「C242」========
        C242.Text = StrConv(C242.Text, vbNarrow)
        ' C242 starts C244 (C242 - C243 - C246) and is added into C289. Example: C242 = 800, C243
        ' = 300 and C246 = 100 give C244 = "400", which is added into C291.
        If Not Decimal.TryParse(C242.Text, Nothing) Then
            C242.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C242
            End If
        Else
            C242.Text = String.Format("{0:###,###,###,##0}", CDec(C242.Text))
        End If

        '========項目「C243」========
        C243.Text = StrConv(C243.Text, vbNarrow)
        ' C243 is subtracted in C244 and added into C290.
        If Not Decimal.TryParse(C243.Text, Nothing) Then
            C243.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C243
            End If
        Else
            C243.Text = String.Format("{0:###,###,###,##0}", CDec(C243.Text))
        End If

        '========項目「C246」========
        C246.Text = StrConv(C246.Text, vbNarrow)
        ' C246 closes C244 and is added into C293.
        If Not Decimal.TryParse(C246.Text, Nothing) Then
            C246.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C246
            End If
        Else
            C246.Text = String.Format("{0:###,###,###,##0}", CDec(C246.Text))
        End If

        '========項目「C247」========
        C247.Text = StrConv(C247.Text, vbNarrow)
        If Not Decimal.TryParse(C247.Text, Nothing) Then
            C247.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C247
            End If
        Else
            C247.Text = String.Format("{0:###,###,##0}", CDec(C247.Text))
        End If

        '========項目「C248」========
        C248.Text = StrConv(C248.Text, vbNarrow)
        ' C248 - C249 - C252 gives C250.
        If Not Decimal.TryParse(C248.Text, Nothing) Then
            C248.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C248
            End If
        Else
            C248.Text = String.Format("{0:###,###,###,##0}", CDec(C248.Text))
        End If

        '========項目「C249」========
        C249.Text = StrConv(C249.Text, vbNarrow)
        If Not Decimal.TryParse(C249.Text, Nothing) Then
            C249.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C249
            End If
        Else
            C249.Text = String.Format("{0:###,###,###,##0}", CDec(C249.Text))
        End If

        '========項目「C252」========
        C252.Text = StrConv(C252.Text, vbNarrow)
        If Not Decimal.TryParse(C252.Text, Nothing) Then
            C252.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C252
            End If
        Else
            C252.Text = String.Format("{0:###,###,###,##0}", CDec(C252.Text))
        End If

        '========項目「C253」========
        C253.Text = StrConv(C253.Text, vbNarrow)
        ' C253 is the second addend of C288.
        If Not Decimal.TryParse(C253.Text, Nothing) Then
            C253.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C253
            End If
        Else
            C253.Text = String.Format("{0:###,###,##0}", CDec(C253.Text))
        End If

        '========項目「C254」========
        C254.Text = StrConv(C254.Text, vbNarrow)
        ' C254 has no field it is subtracted from: C255 = 0 - C254 - C257. It is also an addend of
        ' C290.
        If Not Decimal.TryParse(C254.Text, Nothing) Then
            C254.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C254
            End If
        Else
            C254.Text = String.Format("{0:###,###,###,##0}", CDec(C254.Text))
        End If

        '========項目「C257」========
        C257.Text = StrConv(C257.Text, vbNarrow)
        ' C257 closes C255 and is added into C293.
        If Not Decimal.TryParse(C257.Text, Nothing) Then
            C257.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C257
            End If
        Else
            C257.Text = String.Format("{0:###,###,###,##0}", CDec(C257.Text))
        End If

        '========項目「C270」========
        C270.Text = StrConv(C270.Text, vbNarrow)
        ' C270 is the third addend of C288.
        If Not Decimal.TryParse(C270.Text, Nothing) Then
            C270.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C270
            End If
        Else
            C270.Text = String.Format("{0:###,###,##0}", CDec(C270.Text))
        End If

        '========項目「C271」========
        C271.Text = StrConv(C271.Text, vbNarrow)
        ' C271 starts C273 (C271 - C272 - C275) and is added into C289.
        If Not Decimal.TryParse(C271.Text, Nothing) Then
            C271.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C271
            End If
        Else
            C271.Text = String.Format("{0:###,###,###,##0}", CDec(C271.Text))
        End If

        '========項目「C272」========
        C272.Text = StrConv(C272.Text, vbNarrow)
        ' C272 is subtracted in C273 and added into C290.
        If Not Decimal.TryParse(C272.Text, Nothing) Then
            C272.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C272
            End If
        Else
            C272.Text = String.Format("{0:###,###,###,##0}", CDec(C272.Text))
        End If

        '========項目「C275」========
        C275.Text = StrConv(C275.Text, vbNarrow)
        ' C275 closes C273 and is added into C293.
        If Not Decimal.TryParse(C275.Text, Nothing) Then
            C275.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C275
            End If
        Else
            C275.Text = String.Format("{0:###,###,###,##0}", CDec(C275.Text))
        End If

        '========項目「C276」========
        C276.Text = StrConv(C276.Text, vbNarrow)
        If Not Decimal.TryParse(C276.Text, Nothing) Then
            C276.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C276
            End If
        Else
            C276.Text = String.Format("{0:###,###,##0}", CDec(C276.Text))
        End If

        '========項目「C277」========
        C277.Text = StrConv(C277.Text, vbNarrow)
        ' C277 - C278 - C281 gives C279.
        If Not Decimal.TryParse(C277.Text, Nothing) Then
            C277.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C277
            End If
        Else
            C277.Text = String.Format("{0:###,###,###,##0}", CDec(C277.Text))
        End If

        '========項目「C278」========
        C278.Text = StrConv(C278.Text, vbNarrow)
        If Not Decimal.TryParse(C278.Text, Nothing) Then
            C278.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C278
            End If
        Else
            C278.Text = String.Format("{0:###,###,###,##0}", CDec(C278.Text))
        End If

        '========項目「C281」========
        C281.Text = StrConv(C281.Text, vbNarrow)
        If Not Decimal.TryParse(C281.Text, Nothing) Then
            C281.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C281
            End If
        Else
            C281.Text = String.Format("{0:###,###,###,##0}", CDec(C281.Text))
        End If

        '========項目「C282」========
        C282.Text = StrConv(C282.Text, vbNarrow)
        ' C282 is the last addend of C288.
        If Not Decimal.TryParse(C282.Text, Nothing) Then
            C282.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C282
            End If
        Else
            C282.Text = String.Format("{0:###,###,##0}", CDec(C282.Text))
        End If

        '========項目「C283」========
        C283.Text = StrConv(C283.Text, vbNarrow)
        ' C283 starts C285 (C283 - C284 - C287) and is added into C289.
        If Not Decimal.TryParse(C283.Text, Nothing) Then
            C283.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C283
            End If
        Else
            C283.Text = String.Format("{0:###,###,###,##0}", CDec(C283.Text))
        End If

        '========項目「C284」========
        C284.Text = StrConv(C284.Text, vbNarrow)
        ' C284 is subtracted in C285 and added into C290.
        If Not Decimal.TryParse(C284.Text, Nothing) Then
            C284.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C284
            End If
        Else
            C284.Text = String.Format("{0:###,###,###,##0}", CDec(C284.Text))
        End If

        '========項目「C287」========
        C287.Text = StrConv(C287.Text, vbNarrow)
        ' C287 closes C285 and is the last addend of C293.
        If Not Decimal.TryParse(C287.Text, Nothing) Then
            C287.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C287
            End If
        Else
            C287.Text = String.Format("{0:###,###,###,##0}", CDec(C287.Text))
        End If

        '========項目「C295」========
        C295.Text = StrConv(C295.Text, vbNarrow)
        ' C295, C307, C324 and C336 sum into C342, which uses the nine-placeholder pattern like
        ' its addends.
        If Not Decimal.TryParse(C295.Text, Nothing) Then
            C295.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C295
            End If
        Else
            C295.Text = String.Format("{0:###,###,##0}", CDec(C295.Text))
        End If

        '========項目「C296」========
        C296.Text = StrConv(C296.Text, vbNarrow)
        ' C296 starts C298 (C296 - C297 - C300) and is added into C343, with C325 and C337.
        If Not Decimal.TryParse(C296.Text, Nothing) Then
            C296.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C296
            End If
        Else
            C296.Text = String.Format("{0:###,###,###,##0}", CDec(C296.Text))
        End If

        '========項目「C297」========
        C297.Text = StrConv(C297.Text, vbNarrow)
        ' C297 is subtracted in C298 and added into C344.
        If Not Decimal.TryParse(C297.Text, Nothing) Then
            C297.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C297
            End If
        Else
            C297.Text = String.Format("{0:###,###,###,##0}", CDec(C297.Text))
        End If

        '========項目「C300」========
        C300.Text = StrConv(C300.Text, vbNarrow)
        ' C300 closes C298 and is added into C347.
        If Not Decimal.TryParse(C300.Text, Nothing) Then
            C300.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C300
            End If
        Else
            C300.Text = String.Format("{0:###,###,###,##0}", CDec(C300.Text))
        End If

        '========項目「C301」========
        C301.Text = StrConv(C301.Text, vbNarrow)
        If Not Decimal.TryParse(C301.Text, Nothing) Then
            C301.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C301
            End If
        Else
            C301.Text = String.Format("{0:###,###,##0}", CDec(C301.Text))
        End If

        '========項目「C302」========
        C302.Text = StrConv(C302.Text, vbNarrow)
        ' C302 - C303 - C306 gives C304.
        If Not Decimal.TryParse(C302.Text, Nothing) Then
            C302.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C302
            End If
        Else
            C302.Text = String.Format("{0:###,###,###,##0}", CDec(C302.Text))
        End If

        '========項目「C303」========
        C303.Text = StrConv(C303.Text, vbNarrow)
        If Not Decimal.TryParse(C303.Text, Nothing) Then
            C303.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C303
            End If
        Else
            C303.Text = String.Format("{0:###,###,###,##0}", CDec(C303.Text))
        End If

        '========項目「C306」========
        C306.Text = StrConv(C306.Text, vbNarrow)
        If Not Decimal.TryParse(C306.Text, Nothing) Then
            C306.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C306
            End If
        Else
            C306.Text = String.Format("{0:###,###,###,##0}", CDec(C306.Text))
        End If

        '========項目「C307」========
        C307.Text = StrConv(C307.Text, vbNarrow)
        ' C307 is the second addend of C342.
        If Not Decimal.TryParse(C307.Text, Nothing) Then
            C307.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C307
            End If
        Else
            C307.Text = String.Format("{0:###,###,##0}", CDec(C307.Text))
        End If

        '========項目「C308」========
        C308.Text = StrConv(C308.Text, vbNarrow)
        ' C308 is in C309 = 0 - C308 - C311 and in C344. Example: C308 = 25 and C311 = 75 give
        ' C309 = "-100", which is added into C345.
        If Not Decimal.TryParse(C308.Text, Nothing) Then
            C308.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C308
            End If
        Else
            C308.Text = String.Format("{0:###,###,###,##0}", CDec(C308.Text))
        End If

        '========項目「C311」========
        C311.Text = StrConv(C311.Text, vbNarrow)
        ' C311 closes C309 and is added into C347.
        If Not Decimal.TryParse(C311.Text, Nothing) Then
            C311.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C311
            End If
        Else
            C311.Text = String.Format("{0:###,###,###,##0}", CDec(C311.Text))
        End If

        '========項目「C324」========
        C324.Text = StrConv(C324.Text, vbNarrow)
        ' C324 is the third addend of C342.
        If Not Decimal.TryParse(C324.Text, Nothing) Then
            C324.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C324
            End If
        Else
            C324.Text = String.Format("{0:###,###,##0}", CDec(C324.Text))
        End If

        '========項目「C325」========
        C325.Text = StrConv(C325.Text, vbNarrow)
        ' C325 starts C327 (C325 - C326 - C329) and is added into C343.
        If Not Decimal.TryParse(C325.Text, Nothing) Then
            C325.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C325
            End If
        Else
            C325.Text = String.Format("{0:###,###,###,##0}", CDec(C325.Text))
        End If

        '========項目「C326」========
        C326.Text = StrConv(C326.Text, vbNarrow)
        ' C326 is subtracted in C327 and added into C344.
        If Not Decimal.TryParse(C326.Text, Nothing) Then
            C326.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C326
            End If
        Else
            C326.Text = String.Format("{0:###,###,###,##0}", CDec(C326.Text))
        End If

        '========項目「C329」========
        C329.Text = StrConv(C329.Text, vbNarrow)
        ' C329 closes C327 and is added into C347.
        If Not Decimal.TryParse(C329.Text, Nothing) Then
            C329.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C329
            End If
        Else
            C329.Text = String.Format("{0:###,###,###,##0}", CDec(C329.Text))
        End If

        '========項目「C330」========
        C330.Text = StrConv(C330.Text, vbNarrow)
        If Not Decimal.TryParse(C330.Text, Nothing) Then
            C330.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C330
            End If
        Else
            C330.Text = String.Format("{0:###,###,##0}", CDec(C330.Text))
        End If

        '========項目「C331」========
        C331.Text = StrConv(C331.Text, vbNarrow)
        ' C331 - C332 - C335 gives C333.
        If Not Decimal.TryParse(C331.Text, Nothing) Then
            C331.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C331
            End If
        Else
            C331.Text = String.Format("{0:###,###,###,##0}", CDec(C331.Text))
        End If

        '========項目「C332」========
        C332.Text = StrConv(C332.Text, vbNarrow)
        If Not Decimal.TryParse(C332.Text, Nothing) Then
            C332.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C332
            End If
        Else
            C332.Text = String.Format("{0:###,###,###,##0}", CDec(C332.Text))
        End If

        '========項目「C335」========
        C335.Text = StrConv(C335.Text, vbNarrow)
        If Not Decimal.TryParse(C335.Text, Nothing) Then
            C335.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C335
            End If
        Else
            C335.Text = String.Format("{0:###,###,###,##0}", CDec(C335.Text))
        End If

        '========項目「C336」========
        C336.Text = StrConv(C336.Text, vbNarrow)
        ' C336 is the last addend of C342.
        If Not Decimal.TryParse(C336.Text, Nothing) Then
            C336.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C336
            End If
        Else
            C336.Text = String.Format("{0:###,###,##0}", CDec(C336.Text))
        End If

        '========項目「C337」========
        C337.Text = StrConv(C337.Text, vbNarrow)
        ' C337 starts C339 (C337 - C338 - C341) and is added into C343.
        If Not Decimal.TryParse(C337.Text, Nothing) Then
            C337.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C337
            End If
        Else
            C337.Text = String.Format("{0:###,###,###,##0}", CDec(C337.Text))
        End If

        '========項目「C338」========
        C338.Text = StrConv(C338.Text, vbNarrow)
        ' C338 is subtracted in C339 and added into C344.
        If Not Decimal.TryParse(C338.Text, Nothing) Then
            C338.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C338
            End If
        Else
            C338.Text = String.Format("{0:###,###,###,##0}", CDec(C338.Text))
        End If

        '========項目「C341」========
        C341.Text = StrConv(C341.Text, vbNarrow)
        ' C341 is the last input checked, so focus lands here only when every earlier input
        ' parsed. It closes C339 and is the last addend of C347.
        If Not Decimal.TryParse(C341.Text, Nothing) Then
            C341.Text = 0
            If IsErr = False Then
                IsErr = True
                Errbox = C341
            End If
        Else
            ' This is the last input. From here on only derived fields are written, and none of
            ' them goes through Decimal.TryParse, because each is rebuilt on every call from inputs
            ' already forced to a formatted number or "0". Any value typed into a derived field is
            ' always replaced. Some totals parse derived text written just before them, such as
            ' C019 into C025 and C022 into C028. A derived field must stay ahead of every total
            ' that reads it, or the total uses the previous call's figure.
            C341.Text = String.Format("{0:###,###,###,##0}", CDec(C341.Text))
        End If

        '-----------------------------------
        ' 計算式の為の四捨五入
        '-----------------------------------
        '========項目「C004」========
        C004.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C002.Text), Decimal.Parse(C003.Text)), Decimal.Parse(C006.Text)))

        '========項目「C184」========
        C184.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C182.Text), Decimal.Parse(C183.Text)), Decimal.Parse(C186.Text)))

        '========項目「C096」========
        C096.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(0, Decimal.Parse(C095.Text)), Decimal.Parse(C098.Text)))

        '========項目「C010」========
        C010.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C008.Text), Decimal.Parse(C009.Text)), Decimal.Parse(C012.Text)))

        '========項目「C513」========
        C513.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C511.Text), Decimal.Parse(C512.Text)), Decimal.Parse(C514.Text)))

        '========項目「C518」========
        C518.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C516.Text), Decimal.Parse(C517.Text)), Decimal.Parse(C519.Text)))

        '========項目「C523」========
        C523.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C521.Text), Decimal.Parse(C522.Text)), Decimal.Parse(C524.Text)))

        '========項目「C528」========
        C528.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C526.Text), Decimal.Parse(C527.Text)), Decimal.Parse(C529.Text)))

        '========項目「C016」========
        C016.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C014.Text), Decimal.Parse(C015.Text)), Decimal.Parse(C018.Text)))

        '========項目「C019」========
        C019.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C007.Text), Decimal.Parse(C013.Text)), Decimal.Parse(C510.Text)), Decimal.Parse(C515.Text)), Decimal.Parse(C520.Text)), Decimal.Parse(C525.Text)))

        '========項目「C020」========
        C020.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C008.Text), Decimal.Parse(C014.Text)), Decimal.Parse(C511.Text)), Decimal.Parse(C516.Text)), Decimal.Parse(C521.Text)), Decimal.Parse(C526.Text)))

        '========項目「C021」========
        C021.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C009.Text), Decimal.Parse(C015.Text)), Decimal.Parse(C512.Text)), Decimal.Parse(C517.Text)), Decimal.Parse(C522.Text)), Decimal.Parse(C527.Text)))

        '========項目「C022」========
        C022.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C010.Text), Decimal.Parse(C016.Text)), Decimal.Parse(C513.Text)), Decimal.Parse(C518.Text)), Decimal.Parse(C523.Text)), Decimal.Parse(C528.Text)))

        '========項目「C024」========
        C024.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C012.Text), Decimal.Parse(C018.Text)), Decimal.Parse(C514.Text)), Decimal.Parse(C519.Text)), Decimal.Parse(C524.Text)), Decimal.Parse(C529.Text)))

        '========項目「C147」========
        C147.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C145.Text), Decimal.Parse(C146.Text)), Decimal.Parse(C150.Text)))

        '========項目「C102」========
        C102.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C100.Text), Decimal.Parse(C101.Text)), Decimal.Parse(C104.Text)))

        '========項目「C025」========
        C025.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C001.Text), Decimal.Parse(C094.Text)), Decimal.Parse(C019.Text)), Decimal.Parse(C099.Text)))

        '========項目「C026」========
        C026.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(C002.Text), Decimal.Parse(C020.Text)), Decimal.Parse(C100.Text)))

        '========項目「C027」========
        C027.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C003.Text), Decimal.Parse(C095.Text)), Decimal.Parse(C021.Text)), Decimal.Parse(C101.Text)))

        '========項目「C028」========
        C028.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C004.Text), Decimal.Parse(C096.Text)), Decimal.Parse(C022.Text)), Decimal.Parse(C102.Text)))

        '========項目「C030」========
        C030.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C006.Text), Decimal.Parse(C098.Text)), Decimal.Parse(C024.Text)), Decimal.Parse(C104.Text)))

        '========項目「C533」========
        C533.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C531.Text), Decimal.Parse(C532.Text)), Decimal.Parse(C534.Text)))

        '========項目「C538」========
        C538.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C536.Text), Decimal.Parse(C537.Text)), Decimal.Parse(C539.Text)))

        '========項目「C542」========
        C542.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(0, Decimal.Parse(C541.Text)), Decimal.Parse(C543.Text)))

        '========項目「C547」========
        C547.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C545.Text), Decimal.Parse(C546.Text)), Decimal.Parse(C548.Text)))

        '========項目「C630」========
        C630.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C628.Text), Decimal.Parse(C629.Text)), Decimal.Parse(C631.Text)))

        '========項目「C552」========
        C552.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C550.Text), Decimal.Parse(C551.Text)), Decimal.Parse(C553.Text)))

        '========項目「C554」========
        C554.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C530.Text), Decimal.Parse(C540.Text)), Decimal.Parse(C544.Text)), Decimal.Parse(C549.Text)))

        '========項目「C555」========
        C555.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(C531.Text), Decimal.Parse(C545.Text)), Decimal.Parse(C550.Text)))

        '========項目「C556」========
        C556.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C532.Text), Decimal.Parse(C541.Text)), Decimal.Parse(C546.Text)), Decimal.Parse(C551.Text)))

        '========項目「C557」========
        C557.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C533.Text), Decimal.Parse(C542.Text)), Decimal.Parse(C547.Text)), Decimal.Parse(C552.Text)))

        '========項目「C558」========
        C558.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C534.Text), Decimal.Parse(C543.Text)), Decimal.Parse(C548.Text)), Decimal.Parse(C553.Text)))

        '========項目「C190」========
        C190.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C188.Text), Decimal.Parse(C189.Text)), Decimal.Parse(C192.Text)))

        '========項目「C196」========
        C196.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C194.Text), Decimal.Parse(C195.Text)), Decimal.Parse(C198.Text)))

        '========項目「C201」========
        C201.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(0, Decimal.Parse(C200.Text)), Decimal.Parse(C203.Text)))

        '========項目「C219」========
        C219.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C217.Text), Decimal.Parse(C218.Text)), Decimal.Parse(C221.Text)))

        '========項目「C225」========
        C225.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C223.Text), Decimal.Parse(C224.Text)), Decimal.Parse(C227.Text)))

        '========項目「C231」========
        C231.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C229.Text), Decimal.Parse(C230.Text)), Decimal.Parse(C233.Text)))

        '========項目「C234」========
        C234.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C187.Text), Decimal.Parse(C199.Text)), Decimal.Parse(C216.Text)), Decimal.Parse(C228.Text)))

        '========項目「C235」========
        C235.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(C188.Text), Decimal.Parse(C217.Text)), Decimal.Parse(C229.Text)))

        '========項目「C236」========
        C236.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C189.Text), Decimal.Parse(C200.Text)), Decimal.Parse(C218.Text)), Decimal.Parse(C230.Text)))

        '========項目「C237」========
        C237.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C190.Text), Decimal.Parse(C201.Text)), Decimal.Parse(C219.Text)), Decimal.Parse(C231.Text)))

        '========項目「C239」========
        C239.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C192.Text), Decimal.Parse(C203.Text)), Decimal.Parse(C221.Text)), Decimal.Parse(C233.Text)))

        '========項目「C244」========
        C244.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C242.Text), Decimal.Parse(C243.Text)), Decimal.Parse(C246.Text)))

        '========項目「C250」========
        C250.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C248.Text), Decimal.Parse(C249.Text)), Decimal.Parse(C252.Text)))

        '========項目「C255」========
        C255.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(0, Decimal.Parse(C254.Text)), Decimal.Parse(C257.Text)))

        '========項目「C273」========
        C273.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C271.Text), Decimal.Parse(C272.Text)), Decimal.Parse(C275.Text)))

        '========項目「C279」========
        C279.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C277.Text), Decimal.Parse(C278.Text)), Decimal.Parse(C281.Text)))

        '========項目「C285」========
        C285.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C283.Text), Decimal.Parse(C284.Text)), Decimal.Parse(C287.Text)))

        '========項目「C288」========
        C288.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C241.Text), Decimal.Parse(C253.Text)), Decimal.Parse(C270.Text)), Decimal.Parse(C282.Text)))

        '========項目「C289」========
        C289.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(C242.Text), Decimal.Parse(C271.Text)), Decimal.Parse(C283.Text)))

        '========項目「C290」========
        C290.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C243.Text), Decimal.Parse(C254.Text)), Decimal.Parse(C272.Text)), Decimal.Parse(C284.Text)))

        '========項目「C291」========
        C291.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C244.Text), Decimal.Parse(C255.Text)), Decimal.Parse(C273.Text)), Decimal.Parse(C285.Text)))

        '========項目「C293」========
        C293.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C246.Text), Decimal.Parse(C257.Text)), Decimal.Parse(C275.Text)), Decimal.Parse(C287.Text)))

        '========項目「C298」========
        C298.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C296.Text), Decimal.Parse(C297.Text)), Decimal.Parse(C300.Text)))

        '========項目「C304」========
        C304.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C302.Text), Decimal.Parse(C303.Text)), Decimal.Parse(C306.Text)))

        '========項目「C309」========
        C309.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(0, Decimal.Parse(C308.Text)), Decimal.Parse(C311.Text)))

        '========項目「C327」========
        C327.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C325.Text), Decimal.Parse(C326.Text)), Decimal.Parse(C329.Text)))

        '========項目「C333」========
        C333.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C331.Text), Decimal.Parse(C332.Text)), Decimal.Parse(C335.Text)))

        '========項目「C339」========
        C339.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(C337.Text), Decimal.Parse(C338.Text)), Decimal.Parse(C341.Text)))

        '========項目「C342」========
        C342.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C295.Text), Decimal.Parse(C307.Text)), Decimal.Parse(C324.Text)), Decimal.Parse(C336.Text)))

        '========項目「C343」========
        C343.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(C296.Text), Decimal.Parse(C325.Text)), Decimal.Parse(C337.Text)))

        '========項目「C344」========
        C344.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C297.Text), Decimal.Parse(C308.Text)), Decimal.Parse(C326.Text)), Decimal.Parse(C338.Text)))

        '========項目「C345」========
        C345.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C298.Text), Decimal.Parse(C309.Text)), Decimal.Parse(C327.Text)), Decimal.Parse(C339.Text)))

        '========項目「C347」========
        C347.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(C300.Text), Decimal.Parse(C311.Text)), Decimal.Parse(C329.Text)), Decimal.Parse(C341.Text)))

        '========項目「MSG101」========
        MSG101.Text = cm.StrCut(MSG101.Text, MSG101.MaxLength)

        '========項目「MSG102」========
        MSG102.Text = cm.StrCut(MSG102.Text, MSG102.MaxLength)

        '========項目「MSG103」========
        MSG103.Text = cm.StrCut(MSG103.Text, MSG103.MaxLength)

        ' By this point every derived field and the three message boxes have been rewritten. On
        ' failure the boxes therefore already hold recomputed totals in which each rejected input
        ' counts as zero. The message is shown once per call, however many fields failed.
        If IsErr Then
            ' チェックエラー有り
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Errbox is not Nothing here, because it was set in the same step that set IsErr.
            ' Focus moves the input focus to that box when the page is rendered, which points to
            ' the first failing field in check order.
            Errbox.Focus()
            ' The caller gets False while every rewritten Text value stays in place; nothing typed
            ' before the call is restored.
            Gamen_Check = False
            Exit Function
        End If

        ' True is reached only when every input parsed. The caller receives the same rewritten
        ' boxes either way, so after the call each numeric box holds a grouped whole number or
        ' "0", whatever the result.
        Gamen_Check = True

    End Function

End Class
