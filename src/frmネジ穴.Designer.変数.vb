' Declares the screw-hole form's disposal logic, its constants, an OLE DB connection and fields
' that hold its editing state and dimension values. The constructor only builds the designer
' controls.
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmネジ穴
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Const mcon基準位置X As Single = 300
    Const mconサブ基準位置X As Single = 300
    Private Connection As New OleDbConnection 'MDB接続用
    Private mblnイベント停止 As Boolean = True
    '編集中フラグ
    Private mbln編集中 As Boolean = False
    '図枠か機器図か
    Private mstrTarget As String
    Private mbln複数ピッチ As Boolean
    Private msng余分長さ As Single
    Private msngネジ深さ As Single
    Private msngネジ径 As Single
    Private msngネジ底径 As Single
    Private msng底径 As Single
    Private msng下穴深さ As Single
    Private msngPCD As Single
    ''' <summary>
    ''' Byte limits the hole count to 0–255.
    ''' </summary>
    Private mbyt穴数 As Byte
    Private msng開始角度 As Single
    Private msng引出線縦余分 As Single
    Private msng引出線横余分 As Single
    ''' <summary>
    ''' This is a Byte despite its prefix, so it is limited to 0–255.
    ''' </summary>
    Private mintピッチ選択 As Byte
    ''' <summary>
    ''' These three hold Double values despite their prefix.
    ''' </summary>
    Private msngヘッド径 As Double
    Private msng基準径 As Double
    Private msngB型中間径 As Double
    Private mstu引出線 As bas共通変数.寸法

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
