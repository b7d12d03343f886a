Option Strict On
Option Explicit On


Partial Public Class J07041画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J0112MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0112MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0113MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0113MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label321 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label322 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label323 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label323 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label324 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label324 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label325 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label342 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label343 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label343 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label359 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label359 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label360 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label361 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label362 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label365 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label366 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label367 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label368 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label369 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label370 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0131MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0131MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0132MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0132MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0133MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0133MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0137MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0137MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label374 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label376 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label377 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label378 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label378 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label379 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label379 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label380 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label380 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label381 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label381 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label382 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label383 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label384 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label385 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label386 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label390 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0135 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから
    ''' コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0139 As Global.System.Web.UI.WebControls.TextBox

End Class
