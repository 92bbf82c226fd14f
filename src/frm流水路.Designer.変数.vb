' Partial form class that declares the designer-created controls and releases them on disposal. It
' also declares per-instance state: an OleDb connection, event and edit flags, Single drawing
' sizes and dimension settings. The constructor builds the controls. Because the fields are
' instance members, each open form keeps its own values.
Option Strict On
Option Explicit On

#Region "インポート"
Imports System.Data.OleDb
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm流水路
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form's disposal run even if disposing the components
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose and only if it was created;
            ' during finalization, only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txt穴径 As System.Windows.Forms.TextBox
    Friend WithEvents txt横壁厚さ As System.Windows.Forms.TextBox
    Friend WithEvents chk短縮表示 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl短縮長さ As System.Windows.Forms.Label
    Friend WithEvents txt短縮長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始横余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始横余分 As System.Windows.Forms.TextBox
    Friend WithEvents lbl寸法開始縦余分 As System.Windows.Forms.Label
    Friend WithEvents txt寸法開始縦余分 As System.Windows.Forms.TextBox
    Friend WithEvents chk寸法使用 As System.Windows.Forms.CheckBox
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents txt文字サイズ As System.Windows.Forms.TextBox
    Friend WithEvents btn特殊線 As System.Windows.Forms.Button
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox

#Region "変数"

    ''' <summary>
    ''' A new, unopened connection is created for each form as fields initialize, before the
    ''' constructor body runs.
    ''' </summary>
    Private Connection As New OleDbConnection()     'データベース接続用
    Private mblnイベント停止 As Boolean = True      'イベントを停止する場合はTrueに設定します。
    Private mbln編集中 As Boolean = False           'データの編集をしている場合はTrue

    '描画に使用する変数
    Private mstrTarget As String

    '描画寸法設定
    Private msng外径 As Single
    Private msngヤキバメ径 As Single
    Private msng底径 As Single
    Private msng内径 As Single
    Private msng短縮長さ As Single
    Private msng余分長さ As Single
    Private msng寸法開始縦余分 As Single
    Private msng寸法開始横余分 As Single
    Private msng寸法間余分 As Single
    Private msng長さ As Single
    Private msng縦壁厚さ As Single
    Private msng開き幅 As Single
    Private msng横壁厚さ As Single
    Private msng穴径 As Single
    Private msng穴位置幅 As Single
    ''' <summary>
    ''' A Byte holds only 0 to 255, so under Option Strict a wider value needs an explicit
    ''' conversion, which overflows above 255.
    ''' </summary>
    Private mbyt組数 As Byte
    Private msng文字サイズ As Single

    '寸法設定
    Private mstu寸法 As 寸法
    Private mstu引出線 As 寸法
    Private mstu特殊線 As 特殊線

#End Region

    ''' <summary>
    ''' Field initializers have already run here, so Connection and the flags hold their start
    ''' values when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
