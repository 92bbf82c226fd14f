' Partial form class that holds the form's disposal logic, its control fields, a set of
' consecutive column-index constants, and its private working state. That state includes OleDb
' data-access objects (connection, DataSet, adapter, DataView), three Boolean flags, Single-valued
' settings, and several structure-typed fields. Disposal first releases the designer's component
' container and then the base form. The constructor runs InitializeComponent, and only after that
' do the WithEvents control fields refer to controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm軸
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws, so the
        ' form's own resources are still freed.
        Try
            ' The container is disposed only when disposing is True, which means the call came
            ' from Dispose rather than a finalizer. It is also skipped when no component was ever
            ' added to the container and it is still Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, any Handles clauses for them attach automatically
    ''' whenever a control is assigned to the field.
    ''' </summary>
    Friend WithEvents btnコピー As System.Windows.Forms.Button
    Friend WithEvents btn下移動 As System.Windows.Forms.Button
    Friend WithEvents btn上移動 As System.Windows.Forms.Button
    Friend WithEvents lblドリル深さ As System.Windows.Forms.Label
    Friend WithEvents txtドリル深さ As System.Windows.Forms.TextBox
    Friend WithEvents chkドリル先端 As System.Windows.Forms.CheckBox
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl一括寸法 As System.Windows.Forms.Label
    Friend WithEvents lbl全長 As System.Windows.Forms.Label
    Friend WithEvents lbl全長_h As System.Windows.Forms.Label
    Friend WithEvents lbl最大径 As System.Windows.Forms.Label
    Friend WithEvents lbl最大径_h As System.Windows.Forms.Label
    Friend WithEvents lbl最小径 As System.Windows.Forms.Label
    Friend WithEvents lbl最小径_h As System.Windows.Forms.Label
    Friend WithEvents lblナット下ネジ_h As System.Windows.Forms.Label
    Friend WithEvents lblキー_h As System.Windows.Forms.Label
    Friend WithEvents lblDカット_h As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング溝_h As System.Windows.Forms.Label
    Friend WithEvents btnスナップリング溝入力 As System.Windows.Forms.Button
    Friend WithEvents lblスナップリング溝 As System.Windows.Forms.Label
    Friend WithEvents lbl穴_h As System.Windows.Forms.Label
    Friend WithEvents btn穴入力 As System.Windows.Forms.Button
    Friend WithEvents lbl穴 As System.Windows.Forms.Label

    ''' <summary>
    ''' The index constants run from 0 to 39 with no gaps or repeats. A new index inserted in the
    ''' middle means renumbering every constant after it so the values stay unique and in order.
    ''' </summary>
    Private Const mconCol_通し番号 As Integer = 0
    Private Const mconCol_図形番号 As Integer = 1
    Private Const mconCol_番号 As Integer = 2
    Private Const mconCol_先端側径 As Integer = 3
    Private Const mconCol_根元側径 As Integer = 4
    Private Const mconCol_長さ As Integer = 5
    Private Const mconCol_先端角処理 As Integer = 6
    Private Const mconCol_先端角の大きさ As Integer = 7
    Private Const mconCol_根元角処理 As Integer = 8
    Private Const mconCol_根元角の大きさ As Integer = 9
    Private Const mconCol_径寸法_前文字 As Integer = 10
    Private Const mconCol_径寸法_後文字 As Integer = 11
    Private Const mconCol_径寸法_公差入力 As Integer = 12
    Private Const mconCol_径寸法_規格_頭 As Integer = 13
    Private Const mconCol_径寸法_規格_数値 As Integer = 14
    Private Const mconCol_径寸法_公差 As Integer = 15
    Private Const mconCol_径寸法_上数値 As Integer = 16
    Private Const mconCol_径寸法_下数値 As Integer = 17
    Private Const mconCol_径寸法_中文字 As Integer = 18
    Private Const mconCol_径寸法 As Integer = 19
    Private Const mconCol_長さ寸法_前文字 As Integer = 20
    Private Const mconCol_長さ寸法_後文字 As Integer = 21
    Private Const mconCol_長さ寸法_公差 As Integer = 22
    Private Const mconCol_長さ寸法_上数値 As Integer = 23
    Private Const mconCol_長さ寸法_下数値 As Integer = 24
    Private Const mconCol_長さ寸法_中文字 As Integer = 25
    Private Const mconCol_長さ寸法 As Integer = 26
    Private Const mconCol_径_仕上げ使用 As Integer = 27
    Private Const mconCol_径_記号数 As Integer = 28
    Private Const mconCol_径_表記 As Integer = 29
    Private Const mconCol_径_粗さ As Integer = 30
    Private Const mconCol_径_筋目方向 As Integer = 31
    Private Const mconCol_径_削り代出力 As Integer = 32
    Private Const mconCol_径_上パラメータ As Integer = 33
    Private Const mconCol_径_上数値 As Integer = 34
    Private Const mconCol_径_上記述 As Integer = 35
    Private Const mconCol_径_下パラメータ As Integer = 36
    Private Const mconCol_径_下数値 As Integer = 37
    Private Const mconCol_径_下記述 As Integer = 38
    Private Const mconCol_仕上記号 As Integer = 39
    Private Const mcon行数 As Integer = 8
    ' cbo作図種類の単独図 (正面図, 側面図, 裏面図)
    Friend Enum enum作図種類
        ねじ溝 = 0
        再ねじ切り = 1
        ねじ軸用抜き溝 = 2
    End Enum

    ''' <summary>
    ''' These objects are created by field initializers, which run before the constructor body. They
    ''' already exist when InitializeComponent runs, so no later code sees them as Nothing.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection
    Private msetクララ As New DataSet
    Private mada軸径 As New OleDb.OleDbDataAdapter
    Private mvie軸径 As New DataView
    ''' <summary>
    ''' This flag starts as True, unlike the two flags after it. Any code that tests it reads True
    ''' until something explicitly sets it False.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False
    Private mbln新規軸径 As Boolean = False

    ''' <summary>
    ''' Until assigned, the string starts as Nothing and every Single field starts at 0.
    ''' </summary>
    Private mstrTarget As String
    Private msng図間距離 As Single
    Private msng比重 As Single
    Private msng先端穴径 As Single
    Private msng先端穴長さ As Single
    Private msng先端穴先角の大きさ As Single
    Private msng先端穴奥角の大きさ As Single
    Private msng中繰り径 As Single
    Private msng中繰り長さ As Single
    Private msng中繰り先角の大きさ As Single
    Private msng中繰り奥角の大きさ As Single
    Private msngドリル深さ As Single
    Private msng余分長さ As Single
    Private msng寸法開始縦余分 As Single
    Private msng寸法開始横余分 As Single
    Private msng寸法間余分 As Single

    '仕上記号
    Private mstu先端穴径仕上 As 仕上渡し
    Private mstu中繰り径仕上 As 仕上渡し

    '寸法文字
    Private mstu先端穴径寸法 As 寸法渡し
    Private mstu先端穴長さ寸法 As 寸法渡し
    Private mstu中繰り径寸法 As 寸法渡し
    Private mstu中繰り長さ寸法 As 寸法渡し

    '引出線
    Private mstu寸法 As 寸法
    Private mstu引出線 As 寸法
    Private mstu面取り寸法 As 寸法

    '仕上表面粗さ記号
    Private mstu仕上記号 As New 仕上記号

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them. Code that
    ''' touches a control must therefore run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
