' Holds part of a Windows Forms dialog's state: its labels, text boxes, combo boxes and buttons,
' named constants for shape kinds and dimension directions, and working fields such as a database
' connection, flags and fixed-size dimension tables. The constructor builds the controls, and
' Dispose releases the component container before the base form is disposed.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb


''' <summary>
''' スナップリング
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmスナップリング
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl溝底径_下 As System.Windows.Forms.Label
    Friend WithEvents lbl公差 As System.Windows.Forms.Label
    Friend WithEvents txt上数値 As System.Windows.Forms.TextBox
    Friend WithEvents txt下数値 As System.Windows.Forms.TextBox
    Friend WithEvents cbo公差 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl上数値 As System.Windows.Forms.Label
    Friend WithEvents lbl下数値 As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング幅_h As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング幅 As System.Windows.Forms.Label
    Friend WithEvents lbl溝幅_下 As System.Windows.Forms.Label
    Friend WithEvents lbl溝幅_上 As System.Windows.Forms.Label
    Friend WithEvents lbl溝幅_h As System.Windows.Forms.Label
    Friend WithEvents lbl溝幅 As System.Windows.Forms.Label
    Friend WithEvents lbl基準径_h As System.Windows.Forms.Label
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox

#Region "定数"
    ''' <summary>
    ''' The shape kind codes run 0 to 5 in pairs, with the even code for the groove and the next odd
    ''' code for the matching ring of the same type.
    ''' </summary>
    Private Const mcon図形種類_穴用C形溝 As Byte = 0
    Private Const mcon図形種類_穴用C形スナップ As Byte = 1
    Private Const mcon図形種類_軸用C形溝 As Byte = 2
    Private Const mcon図形種類_軸用C形スナップ As Byte = 3
    Private Const mcon図形種類_E形溝 As Byte = 4
    Private Const mcon図形種類_E形スナップ As Byte = 5

    ''' <summary>
    ''' The direction codes 0 to 3 name the four corners, going right-up, left-up, left-down and
    ''' right-down.
    ''' </summary>
    Private Const mcon寸法方向_右上 As Byte = 0
    Private Const mcon寸法方向_左上 As Byte = 1
    Private Const mcon寸法方向_左下 As Byte = 2
    Private Const mcon寸法方向_右下 As Byte = 3
#End Region

#Region "変数"
    Private Connection As New OleDbConnection
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False
    Private msng基準径 As Single

    Private mstrTarget As String

    Private mstu寸法 As 寸法

    ''' <summary>
    ''' VB array bounds are inclusive, so (90) gives 91 entries (indices 0 to 90), (88) gives 89 and
    ''' (22) gives 23.
    ''' </summary>
    Private mstu穴用C型寸法(90) As スナップ寸法
    Private mstu軸用C型寸法(88) As スナップ寸法

    Private mstuE型寸法(22) As スナップ寸法

    Private msng寸法開始縦余分 As Single
    Private msng寸法開始横余分 As Single
    Private msng寸法間余分 As Single
    Private msng距離 As Single
    Private msng上数値 As Single
    Private msng下数値 As Single
    Private msng基準径_E入力 As Single
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if components.Dispose throws,
        ' and components is only released on the explicit disposing path when it is not Nothing.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
