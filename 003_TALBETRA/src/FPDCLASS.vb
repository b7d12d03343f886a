''' <summary>
''' FDファイルクラス（FPDCLASSjH30）の基底クラス。
''' 派生クラスが使うメンバーはない。
''' </summary>
Public Class FPDCLASS

End Class
