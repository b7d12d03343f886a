''' <summary>
''' Holds arrays and single values of structures for file and network-file records, menu work data
''' and a download target, all exposed as public fields. Each structure's Initialize resets its
''' fields to "", 0 or Nothing. Because these are structures, Initialize must be called on the field
''' or array element itself, such as NETWK(i).Initialize(). Calling it on a copied local leaves the
''' stored value unchanged.
''' </summary>
Public Class cls共有

    ''' <summary>
    ''' These arrays start as Nothing and must be sized with ReDim before any element is read or
    ''' initialized.
    ''' </summary>
    Public NETWK() As tag_NETWK2
    Public UPFILE() As tag_FILE
    Public NETWK_SV() As tag_ﾈｯﾄﾜｰｸＦ
    Public FMENU1R As tag_FMENU1R
    Public DWNFILE As tag_DWNFILE

    Public Structure tag_NETWK2
        Dim SEL As Integer
        Dim NENDO As String
        Dim TCD As String
        Dim HCD As String
        Dim HNM As String
        Dim FULL_PATH As String
        Dim FILE_NAME As String
        Dim LastAccessTime As String
        Dim CreationTime As String

        Public Sub Initialize()
            Me.SEL = 0
            Me.NENDO = ""
            ' TCD and HCD are strings, so they are cleared to "" like the other
            ' text fields.
            Me.TCD = ""
            Me.HCD = ""
            Me.HNM = ""
            Me.FULL_PATH = ""
            Me.FILE_NAME = ""
            Me.LastAccessTime = ""
            Me.CreationTime = ""
        End Sub
    End Structure

    Public Structure tag_FILE
        Dim PATH As String
        Dim FNAME As String
        Dim MOTO As String
        Dim CRDATE As String
        Public Sub Initialize()
            Me.PATH = ""
            Me.FNAME = ""
            Me.MOTO = ""
            Me.CRDATE = ""
        End Sub
    End Structure
    Public Structure tag_ﾈｯﾄﾜｰｸＦ
        Dim NENDO As String
        Dim TUKI As String
        Dim TCD As String
        Dim HCD As String
        Dim HNM As String
        Dim DIV As String
        Dim 存在有無 As String
        Dim 圧縮ファイル As String
        Dim 圧縮有無 As String
        Dim 読込Ｆ As String
        Dim 読込SEQ As String
        Dim NENDOW As String
        Dim TUKIW As String
        Dim CHK As Integer
        Public Sub Initialize()
            Me.NENDO = ""
            Me.TUKI = ""
            Me.TCD = ""
            Me.HCD = ""
            Me.HNM = ""
            Me.DIV = ""
            Me.存在有無 = ""
            Me.圧縮ファイル = ""
            Me.圧縮有無 = ""
            Me.読込Ｆ = ""
            Me.読込SEQ = ""
            Me.NENDOW = ""
            Me.TUKIW = ""
            Me.CHK = 0
        End Sub
    End Structure

    Public Structure tag_FMENU1R
        Dim KILLBUF() As String          '削除ワーク
        Dim IN_CNT As Integer         '入力個数
        '----↓過去遺物の受入れ.vb↓----
        Dim pPath As String           'ベースパス
        Dim pFold1 As String          '職員フォルダ
        Dim CONTLWK(,) As String          '---ファイル表示(表全体)
        Dim RET As String            'ファイル選択(0:未 1:済)
        '----------------------------
        Dim MES As String
        Dim 入力WK2(,) As String          '----ファイル表示用WK
        Dim FILENM() As String          '圧縮ファイル名
        '----ネットワークファイル用----
        Dim NETWK_SV() As tag_ﾈｯﾄﾜｰｸＦ          'ﾜｰｸﾌｧｲﾙデータ
        Dim UPFILE() As tag_FILE          'ネットワークファイルデータ
        Dim ERCNT As Integer          'アラートFLG
        Dim ST As Integer
        ''' <summary>
        ''' RET is reset to "0" rather than "", and every array field becomes Nothing. Callers must
        ''' therefore ReDim KILLBUF, CONTLWK, 入力WK2, FILENM, NETWK_SV and UPFILE before indexing
        ''' them.
        ''' </summary>
        Public Sub Initialize()
            Me.KILLBUF = Nothing
            Me.IN_CNT = 0
            Me.pPath = ""
            Me.pFold1 = ""
            Me.CONTLWK = Nothing
            Me.RET = "0"
            Me.MES = ""
            Me.入力WK2 = Nothing
            Me.FILENM = Nothing
            Me.NETWK_SV = Nothing
            Me.UPFILE = Nothing
            Me.ERCNT = 0
            Me.ST = 0
        End Sub
    End Structure

    ''' <summary>ダウンロードするファイル（Session("DWNLOAD") に入れて画面間で渡す）</summary>
    <Serializable()>
    Public Structure tag_DWNFILE
        ''' <summary>
        ''' The Serializable attribute lets this structure be stored in session-state modes that
        ''' serialize their values. Both fields are plain strings.
        ''' </summary>
        Dim DWNNAME As String          'ダウンロード名
        Dim DWNPATH As String          'ファイルのフルパス
        Public Sub Initialize()
            Me.DWNNAME = ""
            Me.DWNPATH = ""
        End Sub
    End Structure

End Class
