' Partial form class that wires up construction and disposal, declares its labels and buttons, and
' holds fixed screw-type codes, drawing base coordinates, a database connection and two state
' flags.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmネジ
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Finally makes MyBase.Dispose run even if disposing the components container throws.
		Try
			' Components are released only on an explicit Dispose call and only when the container
			' exists.
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lbl項目タイトル1 As System.Windows.Forms.Label
	Friend WithEvents lbl項目タイトル2 As System.Windows.Forms.Label
	Friend WithEvents btn基準点2 As System.Windows.Forms.Button
	Friend WithEvents btn基準点1_1 As System.Windows.Forms.Button
	Friend WithEvents btn基準点1_2 As System.Windows.Forms.Button
	Friend WithEvents lblPCD As System.Windows.Forms.Label
#End Region
#Region "定数宣言"
	''' <summary>
	''' The seven screw types map to the distinct Byte codes 0 through 6.
	''' </summary>
	Private Const mconネジ_CSボルト As Byte = 0
	Private Const mconネジ_六角ボルト As Byte = 1
	Private Const mconネジ_皿ビス As Byte = 2
	Private Const mconネジ_ホロセット As Byte = 3
	Private Const mconネジ_テーパプラグ浮き As Byte = 4
	Private Const mconネジ_テーパプラグ沈み As Byte = 5
	Private Const mconネジ_ロールピン As Byte = 6

	'作図基準位置
	Private Const mcon基準位置X As Single = 220
	Private Const mcon基準位置Y As Single = 274
	'サブ用作図基準位置
	Private Const mconサブ基準位置X As Single = 220
	''' <summary>
	''' The main and sub base points share X 220 and sit 158 apart in Y (432 minus 274).
	''' </summary>
	Private Const mconサブ基準位置Y As Single = 432
#End Region
	''' <summary>
	''' Field initializers run after MyBase.New, so this connection exists before
	''' InitializeComponent runs.
	''' </summary>
	Private Connection As New System.Data.OleDb.OleDbConnection

#Region "変数宣言"
	Dim mblnイベント停止 As Boolean = True
	Dim mbln編集中 As Boolean = False

#End Region
End Class
