' Holds the designer-side part of the frm注記 form: a constructor that calls InitializeComponent, a
' Dispose override, control fields, column-index constants and form-level state. That state is an
' OleDb connection, a DataSet, an adapter and a DataView, two Boolean flags and numeric values.
Option Explicit On
Option Strict On

Imports JRO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports C1.Win.C1TrueDBGrid

#Region "注記"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm注記
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the components
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbo精度表番号 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo位置関係 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl位置関係 As System.Windows.Forms.Label
    Friend WithEvents lbl項目タイトル As System.Windows.Forms.Label
    Friend WithEvents lbl図間距離 As System.Windows.Forms.Label
    Friend WithEvents txt図間距離 As System.Windows.Forms.TextBox
#End Region

#Region " * * *　定数定義　* * * "
    ''' <summary>
    ''' These are consecutive zero-based column indices from 0 to 5, so each must stay distinct if
    ''' one is added or moved.
    ''' </summary>
    Const mconCol_通し番号 As Integer = 0
    Const mconCol_図形番号 As Integer = 1
    Const mconCol_番号 As Integer = 2
    Const mconCol_行番号 As Integer = 3
    Const mconCol_左寄せ As Integer = 4
    Const mconCol_右寄せ As Integer = 5

    Const mcon行数 As Integer = 8
#End Region

#Region " * * *　変数定義　* * * "
    Dim Connection As New OleDbConnection
    Dim msetクララ As New DataSet
    Dim mada注記その他 As New OleDbDataAdapter
    Dim mvie注記その他 As New DataView

    ''' <summary>
    ''' mblnイベント停止 starts as True, while mbln編集中 starts as False.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True
    Dim mbln編集中 As Boolean = False

    Dim mstrTarget As String '設定文字列格納用
    ''' <summary>
    ''' The array has no bounds here, so it stays Nothing until it is sized with ReDim.
    ''' </summary>
    Dim mlng精度表図形番号() As Long '精度表図形の図形番号を"データ列番号"で持つ
    Dim mint精度表図形数 As Integer '精度表図形数
    Dim msng文字サイズ As Single '文字サイズ
    Dim msng文字オフセット As Single '文字オフセット
    Dim msng縮尺 As Single ' 縮尺
    Dim msng角部, msng隅部 As Single
    Dim mdbl芯金, mdblゴム, mdbl総重量, mdbl慣性モーメント As Double
    Dim mdblパイプヤング率, mdbl内筒ヤング率 As Double
    Dim mdbl荷重 As Double
    Dim msng荷重幅, msngたわみ量, msng中央部たわみ量 As Single
    Dim msng図間距離 As Single
#End Region
End Class
#End Region
