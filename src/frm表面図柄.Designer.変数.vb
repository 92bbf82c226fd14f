' Declares the form's controls, fixed code values and per-instance state for the dialog's input
' values, and handles construction and disposal. The constructor builds the controls through
' InitializeComponent, after which the WithEvents fields refer to live controls. Dispose releases
' the designer container before the base form. The Byte constants form three sets of codes, each
' numbered 0 to 2.
Option Strict On

Imports System.Diagnostics
Imports System.Data.OleDb
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm表面図柄
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind handlers to these fields, and assigning a new control
    ''' to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents txt底幅 As System.Windows.Forms.TextBox
    Friend WithEvents cbo底角 As System.Windows.Forms.ComboBox
    Friend WithEvents txt底角の大きさ As System.Windows.Forms.TextBox
    Friend WithEvents rdo優先事項_1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp基準点1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo基準点1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo基準点1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents grp図柄上下反転 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo図柄上下反転_2 As System.Windows.Forms.RadioButton
    Friend WithEvents grpネジ傾き As System.Windows.Forms.GroupBox
    Friend WithEvents rdoネジ傾き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents grp優先事項 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo優先事項_2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents btn初期化 As System.Windows.Forms.Button
    Friend WithEvents btn作図 As System.Windows.Forms.Button
    Friend WithEvents btn戻る As System.Windows.Forms.Button
    Friend WithEvents btn基準点1 As System.Windows.Forms.Button
    Friend WithEvents lbl形状 As System.Windows.Forms.Label
    Friend WithEvents lbl開先幅 As System.Windows.Forms.Label
    Friend WithEvents lbl深さ As System.Windows.Forms.Label
    Friend WithEvents lbl中心半径 As System.Windows.Forms.Label
    Friend WithEvents lblネジ種類 As System.Windows.Forms.Label
    Friend WithEvents lbl角度 As System.Windows.Forms.Label
    Friend WithEvents lblリード As System.Windows.Forms.Label
    Friend WithEvents lbl列数 As System.Windows.Forms.Label
    Friend WithEvents lbl条数 As System.Windows.Forms.Label
    Friend WithEvents lbl開始角度 As System.Windows.Forms.Label
    Friend WithEvents lbl開先角 As System.Windows.Forms.Label
    Friend WithEvents lbl開先角の大きさ As System.Windows.Forms.Label
    Friend WithEvents lbl底角の大きさ As System.Windows.Forms.Label
    Friend WithEvents lbl底角 As System.Windows.Forms.Label
    Friend WithEvents lbl底幅 As System.Windows.Forms.Label
    Friend WithEvents lbl半径_h As System.Windows.Forms.Label
    Friend WithEvents lbl半径 As System.Windows.Forms.Label
    Friend WithEvents lblピッチ As System.Windows.Forms.Label
    Friend WithEvents lbl開始距離 As System.Windows.Forms.Label
    Friend WithEvents lbl余分長さ As System.Windows.Forms.Label

#Region "定数の定義"

    ''' <summary>
    ''' Each set of codes starts at 0, so a Byte value of 0 selects ネジ切り, 通常 or 四角 within its set.
    ''' </summary>
    Private Const mcon図柄_ネジ切り As Byte = 0
    Private Const mcon図柄_溝切り As Byte = 1
    Private Const mcon図柄_穴開け As Byte = 2

    Private Const mconネジ種類_通常 As Byte = 0
    Private Const mconネジ種類_反転 As Byte = 1
    Private Const mconネジ種類_交差 As Byte = 2

    Private Const mcon形状_四角 As Byte = 0
    Private Const mcon形状_三角 As Byte = 1
    Private Const mcon形状_円弧 As Byte = 2

#End Region

#Region "変数の定義"

    ''' <summary>
    ''' One connection object is created for each form instance at construction, and nothing here
    ''' opens it.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection
    Private mblnイベント停止 As Boolean = True ' フォームに標準で備わっている「ｲﾍﾞﾝﾄﾞ停止」はオーバーライド可能でない

    ''' <summary>
    ''' Starts False, so a new form is not in the editing state until something sets it.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ' 描画対象
    Private mstrTarget As String
    ' ダイアログの入力値格納エリア
    Private msng余分長さ As Single
    Private msng長さ As Single
    Private msng径 As Single
    Private msngリード As Single
    Private msngピッチ As Single
    Private msng角度 As Single
    Private msng中心半径 As Single
    Private msng開始距離 As Single
    ''' <summary>
    ''' The two counts are Short while the measurements are Single, so the counts hold whole numbers
    ''' only, up to 32767.
    ''' </summary>
    Private msrt条数 As Short
    Private msrt列数 As Short
    Private msng開始角度 As Single
    Private msng開先幅 As Single
    Private msng深さ As Single
    Private msng底幅 As Single
    Private msng開先角の大きさ As Single
    Private msng底角の大きさ As Single
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose, not during finalization, and
            ' only when the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so that the base form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "フォームへの共通処理"

#End Region

End Class
