' Declares the fields of a Web Forms page: the form, a button, labels and text boxes that the
' markup supplies, plus private per-request values that hold user, key and parameter state, with
' no methods or event handlers declared here. The Imports statement applies only to this file, so
' any other file of the same partial class that uses ClsCommon members unqualified needs its own
' Imports line. Code elsewhere in the class must assign the g-prefixed fields and pm on each
' request before it reads them.
Imports TALBETRA.ClsCommon

Partial Public Class J070221画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each Protected WithEvents field is filled by ASP.NET with the server control whose ID in the
    ''' page markup matches the field name. If a field is renamed without its control ID, or the
    ''' other way round, the field stays Nothing, and any use of it throws NullReferenceException.
    ''' The fields must stay Protected or wider, because the page class built from the markup
    ''' derives from this class and assigns them. The class is Partial, so a field declared here
    ''' must not be declared again in another part of the class, or the build fails with a duplicate
    ''' declaration. The Page directive's Inherits must name this class with its full namespace, so
    ''' renaming the class or moving it out of TALBETRA stops the page from loading.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    ''' <summary>
    ''' Because the field is WithEvents, any file of this partial class can attach a method with a
    ''' Handles ButtonDefault.Click clause, and that method runs on the postback the button causes.
    ''' </summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 見出し２ As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' NENDO is a Label, so text set in code comes back on a postback only through view state, and
    ''' turning view state off for it loses that text; KBN is a TextBox, whose Text is refilled from
    ''' the posted form data on each postback.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents KBN As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The Text of each of these TextBoxes is a String that is empty, not Nothing, when the user
    ''' leaves it blank, so any numeric use must parse it and must handle the empty case.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' These fields are declared with Dim at class level, so they are Private instance fields;
    ''' ASP.NET creates a new page object for each request, so a value assigned on one request is
    ''' gone on the next unless it is kept in view state, session or a similar store and read back.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' Both Integer fields start at 0, which cannot be told apart from a real value of 0 unless the
    ''' code that fills them marks that it has done so.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Both DateTime fields start at DateTime.MinValue until assigned, so date arithmetic on them
    ''' before assignment gives results near the lowest date that DateTime can hold.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As DateTime
    Dim gﾈﾝﾄﾞ As DateTime
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' The three Integer fields start at 0 and the three String fields after them start at Nothing;
    ''' in Visual Basic, comparing Nothing with "" using = gives True, but calling a method on
    ''' Nothing throws NullReferenceException.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

    ''' <summary>
    ''' pm is declared without New: if Param_Struct is a class, pm is Nothing until it is assigned,
    ''' and if it is a structure, each of its members starts at its type's default.
    ''' </summary>
    Dim pm As Param_Struct

End Class
