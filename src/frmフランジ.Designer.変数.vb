' Holds the declared state of a Windows Forms form for a flange drawing: its input controls, a
' database connection, two status flags, and the numeric, corner, finish-mark and dimension fields
' that describe the part. The constructor builds the controls through InitializeComponent. Dispose
' releases the designer's component container before disposing the form itself. The drawing values
' are plain private fields, so every method of this partial class reads and writes the same shared
' set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmフランジ
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so handlers in this partial class can attach with Handles clauses; each
    ''' control stays Nothing until InitializeComponent creates it.
    ''' </summary>
    Friend WithEvents txt比重 As System.Windows.Forms.TextBox
    Friend WithEvents lbl材質 As System.Windows.Forms.Label
    Friend WithEvents cbo材質 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl図間距離 As System.Windows.Forms.Label
    Friend WithEvents txt図間距離 As System.Windows.Forms.TextBox
    Friend WithEvents lbl作図種類 As System.Windows.Forms.Label
    Friend WithEvents cbo作図種類 As System.Windows.Forms.ComboBox
    Friend WithEvents grp出力向き As System.Windows.Forms.GroupBox
    Friend WithEvents rdo出力向き_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo出力向き_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl図形名 As System.Windows.Forms.Label
    Friend WithEvents lbl図形名_h As System.Windows.Forms.Label
    Friend WithEvents lbl番号 As System.Windows.Forms.Label
    Friend WithEvents lbl番号_h As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents lbl中繰り長さ As System.Windows.Forms.Label
    Friend WithEvents txt中繰り長さ As System.Windows.Forms.TextBox
    Friend WithEvents lbl中繰り径 As System.Windows.Forms.Label
    Friend WithEvents txt中繰り径 As System.Windows.Forms.TextBox
    Friend WithEvents chk中繰り使用 As System.Windows.Forms.CheckBox
    Friend WithEvents chk前段から斜め As System.Windows.Forms.CheckBox
    Friend WithEvents cbo一括寸法 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl一括寸法 As System.Windows.Forms.Label
    Friend WithEvents lbl角処理_h As System.Windows.Forms.Label
    Friend WithEvents btn角処理入力 As System.Windows.Forms.Button
    Friend WithEvents lbl角処理 As System.Windows.Forms.Label
    Friend WithEvents lblスナップリング溝_h As System.Windows.Forms.Label
    Friend WithEvents btnスナップリング溝入力 As System.Windows.Forms.Button
    Friend WithEvents lblスナップリング溝 As System.Windows.Forms.Label
    Friend WithEvents lbl穴_h As System.Windows.Forms.Label
    Friend WithEvents btn穴入力 As System.Windows.Forms.Button
    Friend WithEvents lbl穴 As System.Windows.Forms.Label

    ''' <summary>
    ''' As New means this field holds a connection object from construction onward, never Nothing,
    ''' though nothing here opens it.
    ''' </summary>
    Private Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' Starts True instead of the Boolean default, so any read before the first assignment sees
    ''' True, while the flag below starts False.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Left unassigned, so it is Nothing until some code sets it.
    ''' </summary>
    Private mstrTarget As String

    ' ####################################################
    ' 変数宣言
    ' ####################################################

    ' 数値座標軸
    Private msng図間距離 As Single

    ' 図面数値
    Private msng鍔径 As Single
    ''' <summary>
    ''' Single fields all start at 0 and are shared by every method of the form, so a value set by
    ''' one method is seen by later ones.
    ''' </summary>
    Private msng鍔長さ As Single
    Private msng外径 As Single
    Private msng内径 As Single
    Private msng全長 As Single
    Private msng2段目内径 As Single
    Private msng1段目長さ As Single
    Private msng中繰り径 As Single
    Private msng中繰り長さ As Single
    Private msng余分長さ As Single
    Private msng寸法開始縦余分 As Single
    Private msng寸法開始横余分 As Single
    Private msng寸法間余分 As Single

    '比重
    Private msng比重 As Single

    ' 各辺の角処理
    ' 左外角
    Private mbyt左外角処理 As Byte
    ''' <summary>
    ''' Each corner is a pair: a Byte code for how the corner is treated and a Single for its size,
    ''' both 0 until assigned.
    ''' </summary>
    Private msng左外角の大きさ As Single
    ' 鍔右外角
    Private mbyt鍔右外角処理 As Byte
    Private msng鍔右外角の大きさ As Single
    ' 鍔右内角
    Private mbyt鍔右内角処理 As Byte
    Private msng鍔右内角の大きさ As Single
    ' 右外角
    Private mbyt右外角処理 As Byte
    Private msng右外角の大きさ As Single
    ' 左内角
    Private mbyt左内角処理 As Byte
    Private msng左内角の大きさ As Single
    ' 一段目奥角
    Private mbyt1段目奥角処理 As Byte
    Private msng1段目奥角の大きさ As Single
    ' 二段目左角
    Private mbyt2段目左角処理 As Byte
    Private msng2段目左角の大きさ As Single
    ' 二段目右角
    Private mbyt2段目右角処理 As Byte
    Private msng2段目右角の大きさ As Single
    ' 中繰り奥角
    Private mbyt中繰り奥角処理 As Byte
    Private msng中繰り奥角の大きさ As Single
    ' 右内角
    Private mbyt右内角処理 As Byte
    Private msng右内角の大きさ As Single


    ' 仕上記号関連変数
    Private mstu鍔径仕上 As bas共通変数.仕上渡し
    ''' <summary>
    ''' One finish-mark record per machined surface, all of the shared 仕上渡し structure type.
    ''' </summary>
    Private mstu外径仕上 As bas共通変数.仕上渡し
    Private mstu内径仕上 As bas共通変数.仕上渡し
    Private mstu左側面仕上 As bas共通変数.仕上渡し
    Private mstu右側面仕上 As bas共通変数.仕上渡し
    Private mstu二段目内径仕上 As bas共通変数.仕上渡し
    Private mstu中繰り径仕上 As bas共通変数.仕上渡し
    ' 寸法関連変数
    Private mstu鍔径寸法 As bas共通変数.寸法渡し
    ''' <summary>
    ''' One 寸法渡し record per dimension to be placed on the drawing.
    ''' </summary>
    Private mstu鍔長さ寸法 As bas共通変数.寸法渡し
    Private mstu外径寸法 As bas共通変数.寸法渡し
    Private mstu内径寸法 As bas共通変数.寸法渡し
    Private mstu全長寸法 As bas共通変数.寸法渡し
    Private mstuハメ込み長さ寸法 As bas共通変数.寸法渡し
    Private mstu二段目内径寸法 As bas共通変数.寸法渡し
    Private mstu一段目長さ寸法 As bas共通変数.寸法渡し
    Private mstu二段目長さ寸法 As bas共通変数.寸法渡し
    Private mstu中繰り径寸法 As bas共通変数.寸法渡し
    Private mstu中繰り長さ寸法 As bas共通変数.寸法渡し

    ''' <summary>
    ''' These three share the 寸法 type, while the fields above use 寸法渡し.
    ''' </summary>
    Private mstu寸法 As bas共通変数.寸法
    Private mstu引出線 As bas共通変数.寸法
    Private mstu面取り寸法 As bas共通変数.寸法
    ''' <summary>
    ''' The only one of these records declared As New.
    ''' </summary>
    Private mstu仕上記号 As New bas共通変数.仕上記号

    ''' <summary>
    ''' Calling InitializeComponent first ensures the WithEvents controls exist before any other
    ''' code of the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the components throws.
        Try
            ' The disposing check skips managed cleanup when called with False, and the Nothing
            ' check covers a form with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
