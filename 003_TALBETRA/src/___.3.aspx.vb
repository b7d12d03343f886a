' Imports a fixed list of named work tables into the FD object, one block per table, in the order
' written here. Each block writes a step marker through cm2.TaskWrite and then asks FD.ワーク有
' whether that work exists. If it does, the block passes the path gPATH, a backslash and the work
' name to one or more FD conversion methods, then calls FD.DJI様式 with a style code written out for
' that table. Failed conversions are gathered in one Boolean instead of stopping the run, so later
' tables are still processed after an earlier one fails. An exception ends all remaining blocks
' and is rethrown, wrapped with the function name.
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Web.UI


Partial Public Class 実行中
    Inherits System.Web.UI.Page


#Region "インポートワーク"
    ''' <summary>インポートワーク</summary>
    Private Function ワーク読込市町村(ByVal FD As FPDCLASSjH30, ByVal NENDO As String, ByVal gPATH As String,
                               ByVal pFile As String) As Boolean
        ' Starts True and is only ever set to False, so the result is the AND of every conversion
        ' call that actually ran. If no listed work exists, no conversion runs and the function
        ' returns True.
        Dim ret As Boolean = True
        ' One Try covers every block, so an exception in any step skips all later blocks,
        ' including the DJI様式 call of the block where it was thrown.
        Try

            ' Each block writes its marker before the existence check, so markers appear for
            ' absent works too. The number rises by 5 per block, from 100 here to 330 before the
            ' last block, while the rest of the marker text stays the same.
            cm2.TaskWrite("M, 100,2300", pFile)

            'JIS0G000(道府県名)
            If FD.ワーク有("JIS0G000", "FILENAME", "ファイル名", "") Or FD.ワーク有("JIS0g000", "FILENAME", "ファイル名", "") Then
                ' VB's Or does not short-circuit, so both the uppercase and lowercase existence
                ' checks above always run. Either one being True enters this block, but the path
                ' passed on is always built from the uppercase name.
                If Not FD.DJIALL13(gPATH & "\" & "JIS0G000") Then
                    ret = False
                End If
                ' DJI様式 runs after the conversion whether or not the conversion returned True. A
                ' failure therefore shows only in the returned value and does not stop the style
                ' call.
                FD.DJI様式("NG")
            End If

            ' The only argument to ワーク有 that changes between blocks is the work name; the other
            ' three arguments are the same in every check of this function.
            cm2.TaskWrite("M, 105,2300", pFile)
            'JIS05000(法第五条第二項(解職及び選挙)に規定する労働争議に関する (解散及び選挙)労働争議に関する調)
            If FD.ワーク有("JIS05000", "FILENAME", "ファイル名", "") Then
                ' Single-step works are read with one DJIALL13 call that takes only the path.
                If Not FD.DJIALL13(gPATH & "\" & "JIS05000") Then 'Y05
                    ret = False
                End If
                FD.DJI様式("Y05")
            End If

            cm2.TaskWrite("M, 110,2300", pFile)
            'JIS05010(法第五条第二項(解職及び選挙)に規定する労働争議に関する (解散及び選挙)労働争議に関する調 争議行為)
            If FD.ワーク有("JIS05010", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS05010") Then 'Y05H
                    ret = False
                End If
                ' JIS05000 and JIS05010 have separate existence checks, so either may be present
                ' alone and each gets its own code, Y05 or Y05H.
                FD.DJI様式("Y05H")
            End If

            cm2.TaskWrite("M, 115,2300", pFile)
            '項目カット
            'JIS7112(水道　附帯事業以外　第一表)
            If FD.ワーク有("JIS07112", "FILENAME", "ファイル名", "") Then
                ' Works whose name ends in 1 go through five steps, F01 to F05, all on the same
                ' path. Each If only clears ret and does not leave the block, so every step runs.
                ' Example: if F02 fails here, F03 to F05 and DJI様式("Y07011FZ") still run, the
                ' function moves on to JIS07131, and it returns False at the end.
                If Not FD.DJIY0701F01(gPATH & "\" & "JIS07112") Then ret = False
                If Not FD.DJIY0701F02(gPATH & "\" & "JIS07112") Then ret = False
                If Not FD.DJIY0701F03(gPATH & "\" & "JIS07112") Then ret = False
                If Not FD.DJIY0701F04(gPATH & "\" & "JIS07112") Then ret = False
                If Not FD.DJIY0701F05(gPATH & "\" & "JIS07112") Then ret = False
                ' This code ends in FZ, unlike the F-ended codes given to the other 1-ended water
                ' works below.
                FD.DJI様式("Y07011FZ")
            End If

            cm2.TaskWrite("M, 120,2300", pFile)
            '項目カット
            'JIS7131(水道　附帯事業以外　第三表)
            If FD.ワーク有("JIS07131", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH & "\" & "JIS07131") Then ret = False
                If Not FD.DJIY0701F02(gPATH & "\" & "JIS07131") Then ret = False
                If Not FD.DJIY0701F03(gPATH & "\" & "JIS07131") Then ret = False
                If Not FD.DJIY0701F04(gPATH & "\" & "JIS07131") Then ret = False
                If Not FD.DJIY0701F05(gPATH & "\" & "JIS07131") Then ret = False
                ' Unlike JIS07112, the water works JIS07131, JIS07151 and JIS07161 take a sixth
                ' step, DJIY07F15, which also receives the literal "13".
                If Not FD.DJIY07F15(gPATH & "\" & "JIS07131", "13") Then ret = False
                FD.DJI様式("Y07013F")
            End If

            cm2.TaskWrite("M, 125,2300", pFile)
            'JIS7130(水道　附帯事業以外　第三表)
            If FD.ワーク有("JIS07130", "FILENAME", "ファイル名", "") Then
                ' Each 0-ended partner of a 1-ended work is read in one DJIALL13 call and given
                ' the same code without the F. The two variants are checked independently, so
                ' either can be imported without the other.
                If Not FD.DJIALL13(gPATH & "\" & "JIS07130") Then
                    ret = False
                End If
                FD.DJI様式("Y07013")
            End If

            cm2.TaskWrite("M, 130,2300", pFile)
            '項目カット
            'JIS07151(水道　附帯事業以外　第五表)
            If FD.ワーク有("JIS07151", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH & "\" & "JIS07151") Then ret = False
                If Not FD.DJIY0701F02(gPATH & "\" & "JIS07151") Then ret = False
                If Not FD.DJIY0701F03(gPATH & "\" & "JIS07151") Then ret = False
                If Not FD.DJIY0701F04(gPATH & "\" & "JIS07151") Then ret = False
                If Not FD.DJIY0701F05(gPATH & "\" & "JIS07151") Then ret = False
                If Not FD.DJIY07F15(gPATH & "\" & "JIS07151", "13") Then ret = False
                FD.DJI様式("Y07015F")
            End If

            cm2.TaskWrite("M, 135,2300", pFile)
            'JIS07150(水道　附帯事業以外　第五表)
            If FD.ワーク有("JIS07150", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07150") Then
                    ret = False
                End If
                ' Within each table the 1-ended work is always handled before its 0-ended partner,
                ' each with its own marker.
                FD.DJI様式("Y07015")
            End If

            cm2.TaskWrite("M, 140,2300", pFile)
            '項目カット
            'JIS07161(水道　附帯事業以外　第六表)
            If FD.ワーク有("JIS07161", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH & "\" & "JIS07161") Then ret = False
                If Not FD.DJIY0701F02(gPATH & "\" & "JIS07161") Then ret = False
                If Not FD.DJIY0701F03(gPATH & "\" & "JIS07161") Then ret = False
                If Not FD.DJIY0701F04(gPATH & "\" & "JIS07161") Then ret = False
                If Not FD.DJIY0701F05(gPATH & "\" & "JIS07161") Then ret = False
                If Not FD.DJIY07F15(gPATH & "\" & "JIS07161", "13") Then ret = False
                FD.DJI様式("Y07016F")
            End If

            cm2.TaskWrite("M, 145,2300", pFile)
            'JIS07160(水道　附帯事業以外　第六表)
            If FD.ワーク有("JIS07160", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07160") Then
                    ret = False
                End If
                FD.DJI様式("Y07016")
            End If

            cm2.TaskWrite("M, 150,2300", pFile)
            '項目カット
            'JIS07231(工業用水道事業　第一表)
            If FD.ワーク有("JIS07231", "FILENAME", "ファイル名", "") Then
                ' From here the industrial water works use the DJIY0702F01 to F05 family instead
                ' of DJIY0701, and none of them takes the DJIY07F15 step.
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07231") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07231") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07231") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07231") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07231") Then ret = False
                FD.DJI様式("Y07023F")
            End If

            cm2.TaskWrite("M, 155,2300", pFile)
            'JIS07230(工業用水道事業　第一表)
            If FD.ワーク有("JIS07230", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07230") Then
                    ret = False
                End If
                FD.DJI様式("Y07023")
            End If

            cm2.TaskWrite("M, 160,2300", pFile)
            '項目カット
            'JIS07241(工業用水道事業　第二表　On_対象業種別事業所数、職員及び労働者)
            If FD.ワーク有("JIS07241", "FILENAME", "ファイル名", "") Then
                ' Same five DJIY0702 steps on the JIS07241 path. Only the path and the style code
                ' differ from the block above.
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07241") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07241") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07241") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07241") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07241") Then ret = False
                FD.DJI様式("Y07024F")
            End If

            cm2.TaskWrite("M, 165,2300", pFile)
            'JIS07240(工業用水道事業　第二表　On_対象業種別事業所数、職員及び労働者)
            If FD.ワーク有("JIS07240", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07240") Then
                    ret = False
                End If
                FD.DJI様式("Y07024")
            End If

            cm2.TaskWrite("M, 170,2300", pFile)
            '項目カット
            'JIS07251(工業用水道事業　第三表)
            If FD.ワーク有("JIS07251", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07251") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07251") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07251") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07251") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07251") Then ret = False
                FD.DJI様式("Y07025F")
            End If

            cm2.TaskWrite("M, 175,2300", pFile)
            'JIS07250(工業用水道事業　第三表)
            If FD.ワーク有("JIS07250", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07250") Then
                    ret = False
                End If
                FD.DJI様式("Y07025")
            End If

            cm2.TaskWrite("M, 180,2300", pFile)
            '項目カット
            'JIS07261(工業用水道事業　第四表)
            If FD.ワーク有("JIS07261", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07261") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07261") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07261") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07261") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07261") Then ret = False
                FD.DJI様式("Y07026F")
            End If

            cm2.TaskWrite("M, 185,2300", pFile)
            'JIS07260(工業用水道事業　第四表)
            If FD.ワーク有("JIS07260", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07260") Then
                    ret = False
                End If
                FD.DJI様式("Y07026")
            End If

            cm2.TaskWrite("M, 190,2300", pFile)
            '項目カット
            'JIS07331(工業用水道事業　第七表)
            If FD.ワーク有("JIS07331", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07331") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07331") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07331") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07331") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07331") Then ret = False
                ' Codes are literals, not computed from the work name. For these tables the shown
                ' pattern maps JIS07xy1 to Y070xyF and JIS07xy0 to Y070xy; here JIS07331 gives
                ' Y07033F and JIS07330 gives Y07033. A new table needs its code typed in.
                FD.DJI様式("Y07033F")
            End If

            cm2.TaskWrite("M, 195,2300", pFile)
            'JIS07330(工業用水道事業　第七表)
            If FD.ワーク有("JIS07330", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07330") Then
                    ret = False
                End If
                FD.DJI様式("Y07033")
            End If

            cm2.TaskWrite("M, 200,2300", pFile)
            '項目カット
            'JIS07341(工業用水道事業　第八表)
            If FD.ワーク有("JIS07341", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07341") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07341") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07341") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07341") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07341") Then ret = False
                FD.DJI様式("Y07034F")
            End If

            cm2.TaskWrite("M, 205,2300", pFile)
            'JIS07340(工業用水道事業　第八表)
            If FD.ワーク有("JIS07340", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07340") Then
                    ret = False
                End If
                FD.DJI様式("Y07034")
            End If

            cm2.TaskWrite("M, 210,2300", pFile)
            '項目カット
            'JIS07351(工業用水道事業　第九表)
            If FD.ワーク有("JIS07351", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07351") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07351") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07351") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07351") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07351") Then ret = False
                FD.DJI様式("Y07035F")
            End If

            cm2.TaskWrite("M, 215,2300", pFile)
            'JIS07350(工業用水道事業　第九表)
            If FD.ワーク有("JIS07350", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07350") Then
                    ret = False
                End If
                FD.DJI様式("Y07035")
            End If

            cm2.TaskWrite("M, 220,2300", pFile)
            '項目カット
            'JIS07361(工業用水道事業　第十表)
            If FD.ワーク有("JIS07361", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07361") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07361") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07361") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07361") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07361") Then ret = False
                FD.DJI様式("Y07036F")
            End If

            cm2.TaskWrite("M, 225,2300", pFile)
            'JIS07360(工業用水道事業　第十表)
            If FD.ワーク有("JIS07360", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07360") Then
                    ret = False
                End If
                FD.DJI様式("Y07036")
            End If

            cm2.TaskWrite("M, 230,2300", pFile)
            '項目カット
            'JIS07431(工業用水道事業　第十三表)
            If FD.ワーク有("JIS07431", "FILENAME", "ファイル名", "") Then
                ' The thirteenth, fifteenth and sixteenth tables follow the same pairing, skipping
                ' numbers in between, so both the work names and the codes jump from 0736 to 0743.
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07431") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07431") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07431") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07431") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07431") Then ret = False
                FD.DJI様式("Y07043F")
            End If

            cm2.TaskWrite("M, 235,2300", pFile)
            'JIS07430(工業用水道事業　第十三表)
            If FD.ワーク有("JIS07430", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07430") Then
                    ret = False
                End If
                FD.DJI様式("Y07043")
            End If

            cm2.TaskWrite("M, 240,2300", pFile)
            '項目カット
            'JIS07451(工業用水道事業　第十五表)
            If FD.ワーク有("JIS07451", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07451") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07451") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07451") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07451") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07451") Then ret = False
                FD.DJI様式("Y07045F")
            End If

            cm2.TaskWrite("M, 245,2300", pFile)
            'JIS07450(工業用水道事業　第十五表)
            If FD.ワーク有("JIS07450", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07450") Then
                    ret = False
                End If
                FD.DJI様式("Y07045")
            End If

            cm2.TaskWrite("M, 250,2300", pFile)
            '項目カット
            'JIS07461(工業用水道事業　第十六表)
            If FD.ワーク有("JIS07461", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH & "\" & "JIS07461") Then ret = False
                If Not FD.DJIY0702F02(gPATH & "\" & "JIS07461") Then ret = False
                If Not FD.DJIY0702F03(gPATH & "\" & "JIS07461") Then ret = False
                If Not FD.DJIY0702F04(gPATH & "\" & "JIS07461") Then ret = False
                If Not FD.DJIY0702F05(gPATH & "\" & "JIS07461") Then ret = False
                FD.DJI様式("Y07046F")
            End If

            cm2.TaskWrite("M, 255,2300", pFile)
            'JIS07460(工業用水道事業　第十六表)
            If FD.ワーク有("JIS07460", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS07460") Then
                    ret = False
                End If
                FD.DJI様式("Y07046")
            End If


            cm2.TaskWrite("M, 260,2300", pFile)
            '項目カット
            'JIS06100(地方公営企業職員及び単純労務職員に関する給与等調　第一表　-1)
            If FD.ワーク有("JIS06100", "FILENAME", "ファイル名", "") Then
                ' The first salary table runs seven steps, DJIY0600101 to 0600107, in numeric
                ' order on the same path. As in the other multi-step blocks, one failing step does
                ' not skip the rest.
                If Not FD.DJIY0600101(gPATH & "\" & "JIS06100") Then ret = False   '(項目定義)
                If Not FD.DJIY0600102(gPATH & "\" & "JIS06100") Then ret = False   '事業所数、職員及び労働者数
                If Not FD.DJIY0600103(gPATH & "\" & "JIS06100") Then ret = False
                If Not FD.DJIY0600104(gPATH & "\" & "JIS06100") Then ret = False
                If Not FD.DJIY0600105(gPATH & "\" & "JIS06100") Then ret = False
                If Not FD.DJIY0600106(gPATH & "\" & "JIS06100") Then ret = False
                If Not FD.DJIY0600107(gPATH & "\" & "JIS06100") Then ret = False
                FD.DJI様式("Y06001")
            End If

            cm2.TaskWrite("M, 265,2300", pFile)
            'JIS06102(地方公営企業職員及び単純労務職員に関する給与等調　第一表　-2)
            If FD.ワーク有("JIS06102", "FILENAME", "ファイル名", "") Then
                ' JIS06102 uses the Z01 to Z04 family and is given code Y06001Z, so it is imported
                ' apart from JIS06100 even though both belong to the first table.
                If Not FD.DJIY06001Z01(gPATH & "\" & "JIS06102") Then ret = False
                If Not FD.DJIY06001Z02(gPATH & "\" & "JIS06102") Then ret = False
                If Not FD.DJIY06001Z03(gPATH & "\" & "JIS06102") Then ret = False
                If Not FD.DJIY06001Z04(gPATH & "\" & "JIS06102") Then ret = False
                FD.DJI様式("Y06001Z")
            End If

            cm2.TaskWrite("M, 270,2300", pFile)
            '項目カット
            'JIS06200(地方公営企業職員及び単純労務職員に関する給与等調　第二表)
            If FD.ワーク有("JIS06200", "FILENAME", "ファイル名", "") Then
                ' The second table runs six steps, DJIY0600201 to 0600206, and then gets code
                ' Y06002.
                If Not FD.DJIY0600201(gPATH & "\" & "JIS06200") Then ret = False
                If Not FD.DJIY0600202(gPATH & "\" & "JIS06200") Then ret = False
                If Not FD.DJIY0600203(gPATH & "\" & "JIS06200") Then ret = False
                If Not FD.DJIY0600204(gPATH & "\" & "JIS06200") Then ret = False
                If Not FD.DJIY0600205(gPATH & "\" & "JIS06200") Then ret = False
                If Not FD.DJIY0600206(gPATH & "\" & "JIS06200") Then ret = False
                FD.DJI様式("Y06002")
            End If

            cm2.TaskWrite("M, 275,2300", pFile)
            '項目カット
            'JIS06300(地方公営企業職員及び単純労務職員に関する給与等調　第三表)
            If FD.ワーク有("JIS06300", "FILENAME", "ファイル名", "") Then
                ' JIS06300, JIS06500 and JIS06600 all use this DJIY0600301 and 0600302 pair,
                ' differing only in the path and in the code passed to DJI様式.
                If Not FD.DJIY0600301(gPATH & "\" & "JIS06300") Then ret = False
                If Not FD.DJIY0600302(gPATH & "\" & "JIS06300") Then ret = False
                FD.DJI様式("Y06003")
            End If

            cm2.TaskWrite("M, 280,2300", pFile)
            '項目カット
            'JIS06400(地方公営企業職員及び単純労務職員に関する給与等調　第三表（改訂版）)
            If FD.ワーク有("JIS06400", "FILENAME", "ファイル名", "") Then
                ' JIS06400 is the one table in this run with its own 0600401 and 0600402 pair
                ' instead of the shared 0600301 and 0600302.
                If Not FD.DJIY0600401(gPATH & "\" & "JIS06400") Then ret = False      '(項目定義)
                If Not FD.DJIY0600402(gPATH & "\" & "JIS06400") Then ret = False
                FD.DJI様式("Y06004")
            End If

            cm2.TaskWrite("M, 285,2300", pFile)
            '項目カット
            'JIS06500(地方公営企業職員及び単純労務職員に関する給与等調　第三表（改訂版）実配表)
            If FD.ワーク有("JIS06500", "FILENAME", "ファイル名", "") Then
                ' Reuses the JIS06300 steps. Only the work name in the path and the code Y06005
                ' differ.
                If Not FD.DJIY0600301(gPATH & "\" & "JIS06500") Then ret = False
                If Not FD.DJIY0600302(gPATH & "\" & "JIS06500") Then ret = False
                FD.DJI様式("Y06005")
            End If

            cm2.TaskWrite("M, 290,2300", pFile)
            '項目カット
            'JIS06600(地方公営企業職員及び単純労務職員に関する給与等調　第三表　第４表 (改訂版)常勤、臨時・(改)常勤、臨時・パート[外書])
            If FD.ワーク有("JIS06600", "FILENAME", "ファイル名", "") Then
                ' Same two shared steps again, this time for JIS06600 with code Y06006.
                If Not FD.DJIY0600301(gPATH & "\" & "JIS06600") Then ret = False
                If Not FD.DJIY0600302(gPATH & "\" & "JIS06600") Then ret = False
                FD.DJI様式("Y06006")
            End If

            cm2.TaskWrite("M, 295,2300", pFile)
            '項目カット
            'JIS06B00(地方公営企業職員及び単純労務職員に関する給与等調　第三表　第６表 (改訂版)退職者（定年、任期）)
            If FD.ワーク有("JIS06B00", "FILENAME", "ファイル名", "") Or FD.ワーク有("JIS06b00", "FILENAME", "ファイル名", "") Then
                ' As in the first block, both spellings of the name are checked above and the
                ' uppercase path is used for either.
                If Not FD.DJIALL13(gPATH & "\" & "JIS06B00") Then
                    ret = False
                End If
                ' Y6B does not follow the Y06-digit pattern of the neighbouring salary codes.
                FD.DJI様式("Y6B")
            End If

            cm2.TaskWrite("M, 300,2300", pFile)
            '項目カット
            'JIS09100(地方公営企業職員及び単純労務職員の初任給及び昇給に関する調表)
            If FD.ワーク有("JIS09100", "FILENAME", "ファイル名", "") Then
                ' The JIS09 works, 09100 to 09600, each take one DJIALL13 step and map in order to
                ' Y09001 to Y09006.
                If Not FD.DJIALL13(gPATH & "\" & "JIS09100") Then
                    ret = False
                End If
                FD.DJI様式("Y09001")
            End If

            cm2.TaskWrite("M, 305,2300", pFile)
            '項目カット
            'JIS09200(地方公営企業職員及び単純労務職員の初任給及び昇給に関する調表)
            If FD.ワーク有("JIS09200", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS09200") Then
                    ret = False
                End If
                FD.DJI様式("Y09002")
            End If

            cm2.TaskWrite("M, 310,2300", pFile)
            '項目カット
            'JIS09300(地方公営企業職員及び単純労務職員の初任給及び昇給に関する調表)
            If FD.ワーク有("JIS09300", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS09300") Then
                    ret = False
                End If
                FD.DJI様式("Y09003")
            End If

            cm2.TaskWrite("M, 315,2300", pFile)
            '項目カット
            'JIS09400
            If FD.ワーク有("JIS09400", "FILENAME", "ファイル名", "") Then
                ' JIS09400 to JIS09600 differ from the blocks around them only in the work name,
                ' the marker number and the style code.
                If Not FD.DJIALL13(gPATH & "\" & "JIS09400") Then
                    ret = False
                End If
                FD.DJI様式("Y09004")
            End If

            cm2.TaskWrite("M, 320,2300", pFile)
            '項目カット
            'JIS09500
            If FD.ワーク有("JIS09500", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS09500") Then
                    ret = False
                End If
                FD.DJI様式("Y09005")
            End If

            cm2.TaskWrite("M, 325,2300", pFile)
            '項目カット
            'JIS09600
            If FD.ワーク有("JIS09600", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH & "\" & "JIS09600") Then
                    ret = False
                End If
                FD.DJI様式("Y09006")
            End If

            cm2.TaskWrite("M, 330,2300", pFile)
            '項目カット
            'JIS10000（附属明細書）
            If FD.ワーク有("JIS10000", "FILENAME", "ファイル名", "") Then
                ' Last block, with marker 330 and code Y10. Nothing runs after it except returning
                ' the gathered result.
                If Not FD.DJIALL13(gPATH & "\" & "JIS10000") Then
                    ret = False
                End If
                FD.DJI様式("Y10")
            End If
            ' Reached only when no step threw. Example: if three works are present and one of
            ' their conversion steps returns False, every block still runs and the function
            ' returns False.
            Return ret
        Catch ex As Exception
            ' Puts the function name directly in front of the original message, with no separator,
            ' and keeps the original exception as InnerException. The caller sees which function
            ' failed, and the original stack trace is still available.
            Throw New Exception("ワーク読込市町村" + ex.Message, ex)
        End Try

    End Function


#End Region

End Class
