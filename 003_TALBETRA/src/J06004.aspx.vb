' Declares the server controls and page-level state of an ASP.NET page. Because the class inherits
' System.Web.UI.Page, ASP.NET creates a new instance for every request and binds each Protected
' WithEvents field to the markup control with the same ID. Control values cross postbacks through
' the posted form and view state. The private Dim fields at the end do not: they start at their
' type defaults on every request. Being Partial, the class can be split across several
' declarations that all share these fields.
Partial Public Class J06004画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ASP.NET fills each of these fields by matching its name to a control ID in the markup. If a
    ''' field is renamed without changing that ID, the field stays Nothing and any use of it throws
    ''' at run time.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' WithEvents lets a method subscribe to this button's Click with a Handles clause, so renaming
    ''' the field also breaks every such clause.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1000 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A TextBox's Text is the string posted back by the browser, and an empty box gives "". Any
    ''' numeric use must parse the text and handle the empty case, not convert it directly.
    ''' </summary>
    Protected WithEvents J2021 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J2031 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The text boxes J2040nn, J2041nn, J2044nn and J2045nn follow a suffix pattern from 01 to 05.
    ''' The 05 set ends at J204405, and no J204505 field is declared. Code that builds these names
    ''' in a loop over 01 to 05 and looks each one up would get Nothing for that cell.
    ''' </summary>
    Protected WithEvents J204001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204101 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204401 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204501 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J204002 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J204102 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204402 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204502 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J204003 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204103 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204403 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204503 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J204004 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204104 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204404 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204504 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J204005 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204105 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J204405 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label248 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label249 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label250 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' These are TextBoxes like the others, so their Text is editable input posted back as a
    ''' string, not a value kept only in view state.
    ''' </summary>
    Protected WithEvents J5211 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5215 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label254 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label255 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label261 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label262 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label263 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1001 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' J5191MK is a Label while J5191 further down is a TextBox. Its Text is not posted as form
    ''' input: it survives a postback only through view state, and the browser user cannot edit it.
    ''' </summary>
    Protected WithEvents J5191MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label267 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label268 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label269 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label270 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label271 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label272 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label273 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Each of these three boxes posts back its own Text independently, so reading one gives no
    ''' information about the others.
    ''' </summary>
    Protected WithEvents J2191 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J3191 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J5191 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' On a postback Page_Load runs before a button's Click handler. Anything a handler relies on
    ''' that is set during Load is already in place when the handler runs.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' These Labels show values, but Label text is not submitted with the form. Changes made to
    ''' their rendered text in the browser are never seen on the server, which reads back only the
    ''' view-state copy.
    ''' </summary>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' A String field defaults to Nothing. Until code in the current request assigns it, any access
    ''' to its members throws.
    ''' </summary>
    Dim guserid As String                  'ⅩUSERID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer        'ⅩF_ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                        'ⅩK_ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           'ⅩF_ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                                        'ⅩK_ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' <summary>
    ''' Date fields default to Date.MinValue, that is 1/1/0001. Comparisons or formatting done
    ''' before assignment in the same request see that value, not a real date.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                     'ⅩF_ﾈﾝｹﾞﾂ
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' An Integer field defaults to 0, which is none of the codes listed in the existing comment. A
    ''' branch on this value that runs before it is set in the request matches none of the 1, 2 or 9
    ''' cases.
    ''' </summary>
    Dim gdiv As Integer                    'ⅩF_div   '1:新規登録　２：修正登録　９：キャンセル
    Dim gmenu As String                     'ⅩF_ﾒﾆｭｰPK
    ''' <summary>
    ''' These three Integer fields start at 0 on each request. Their String counterparts below start
    ''' at Nothing, so the two groups need different "not yet set" checks.
    ''' </summary>
    Dim gikbn1 As Integer                 'ⅩF_IKBN1
    Dim gikbn2 As Integer                 'ⅩF_IKBN2
    Dim gikbn3 As Integer                 'ⅩF_IKBN3
    ''' <summary>
    ''' String.IsNullOrEmpty treats both the Nothing default and "" as unset. A plain = "" test in
    ''' Visual Basic also matches Nothing.
    ''' </summary>
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Like every Dim field here, this holds its value only for the current request. A result that
    ''' must still be known on the next postback has to be written to a control, view state or
    ''' session and read back from there.
    ''' </summary>
    Dim gchkkey As String                 'HIDDEN　項目ﾁｪｯｸOK/NG

End Class
