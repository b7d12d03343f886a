' Shown part of a partial page class that only holds per-page state: update-check flags, plus a
' ClsCommon helper and its parameter structure, both created with each page instance.
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.TALBETRAUser

Partial Public Class J06031Z画
    Inherits System.Web.UI.Page

    '*****************************************************************
    '　e-LTAXシステム（電子申告）
    '　クラス　　　：J06031Z.aspx.vb
    '　処理概要　　：法人県民税還付金計算書（第六号の三様式）入力
    '　履歴　　　　：１．２０１５．０９．　修正
    '*****************************************************************

#Region "古いもの"
    ''' <summary>
    ''' VB arrays are sized by upper bound, so this holds nine strings, indexed 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String '更新チェックフラグ

    'エラーメッセージ用に追加
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct   'パラメータ変数

#End Region

    Public Sub New()
    End Sub

End Class
