' Partial form class that holds the state of the roll form and handles its disposal and
' construction. The fields keep the form's state: an OLE DB connection, an event-suppression flag
' that starts True, an editing flag, shape-number arrays with their counts, roll dimensions, and
' material and corner-treatment values. They also hold drawing-tool structures for balloons,
' hatching, special lines, dimensions and finish marks. Dispose releases the designer's component
' container and then the base form. The constructor builds the designer controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmロール
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is Nothing when the designer added no components, and it is
            ' released only on the disposing path, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'データ接続オブジェクトの宣言
    Dim Connection As New System.Data.OleDb.OleDbConnection

    'フォームロード中のイベント発生をマスクするフラグ
    Dim mblnイベント停止 As Boolean = True

    '編集中フラグ
    Dim mbln編集中 As Boolean = False

    'フラグ変数
    Dim mstrTarget As String

    'ロール図形番号配列
    Dim mlngフランジ図形番号() As Long
    ''' <summary>
    ''' These arrays are declared without bounds, so each stays Nothing until it is given a size.
    ''' </summary>
    Dim mlng軸図形番号() As Long

    'フランジ図形数
    Dim mintフランジ図形数 As Integer
    ''' <summary>
    ''' The counts are kept apart from the arrays and start at zero, so they need not match the
    ''' array lengths.
    ''' </summary>
    Dim mint軸図形数 As Integer

    'ロールデータ変数
    Dim msng図間距離 As Single
    Dim msngゴム巻径 As Single
    Dim msngゴム下巻径 As Single
    Dim msngゴム巻長さ As Single
    Dim msng外径 As Single
    Dim msng内径 As Single
    Dim msng長さ As Single
    Dim msng短縮長さ As Single
    Dim msng左開先径 As Single
    Dim msng左開先長さ As Single
    Dim msng左二段目開先径 As Single
    Dim msng左二段目開先長さ As Single
    Dim msng右開先径 As Single
    Dim msng右開先長さ As Single
    Dim msng右二段目開先径 As Single
    Dim msng右二段目開先長さ As Single
    Dim msng余分長さ As Single
    Dim msngバルーン余分 As Single
    Dim msng寸法開始縦余分 As Single
    Dim msng寸法開始横余分 As Single
    Dim msng寸法間余分 As Single
    Dim msng溶接半径 As Single
    ''' <summary>
    ''' Each material is stored as a Byte number, limited to 0–255, next to its Single specific
    ''' gravity.
    ''' </summary>
    Dim mbyt材質番号 As Byte
    Dim msng比重 As Single
    Dim mbytゴム材質番号 As Byte
    Dim msngゴム比重 As Single
    Dim mbytゴム下巻材質番号 As Byte
    Dim msngゴム下巻比重 As Single
    ''' <summary>
    ''' Each corner from here on is a pair: a Byte treatment code and a Single size.
    ''' </summary>
    Dim mbytゴム巻左角処理 As Byte
    Dim msngゴム巻左角の大きさ As Single
    Dim mbytゴム巻右角処理 As Byte
    Dim msngゴム巻右角の大きさ As Single
    Dim mbyt左外角処理 As Byte
    Dim msng左外角の大きさ As Single
    Dim mbyt右外角処理 As Byte
    Dim msng右外角の大きさ As Single
    Dim mbyt左内角処理 As Byte
    Dim msng左内角の大きさ As Single
    Dim mbyt右内角処理 As Byte
    Dim msng右内角の大きさ As Single
    Dim mbyt左開先奥角処理 As Byte
    Dim msng左開先奥角の大きさ As Single
    Dim mbyt右開先奥角処理 As Byte
    Dim msng右開先奥角の大きさ As Single
    Dim mbyt左二段目開先手前角処理 As Byte
    Dim msng左二段目開先手前角の大きさ As Single
    Dim mbyt右二段目開先手前角処理 As Byte
    Dim msng右二段目開先手前角の大きさ As Single
    Dim mbyt左二段目開先奥角処理 As Byte
    Dim msng左二段目開先奥角の大きさ As Single
    Dim mbyt右二段目開先奥角処理 As Byte
    Dim msng右二段目開先奥角の大きさ As Single
    Dim mbyt中央左角処理 As Byte
    Dim msng中央左角の大きさ As Single
    Dim mbyt中央右角処理 As Byte
    Dim msng中央右角の大きさ As Single

    'バルーン・ハッチング・特殊線構造体
    Private mstuバルーン As 作図ツール.bas共通変数.バルーン
    Private mstuロールハッチング As 作図ツール.bas共通変数.ロールハッチング
    Private mstu特殊線 As 作図ツール.bas共通変数.特殊線

    Private mstuゴム巻径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstuゴム下巻径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstuゴム巻長さ寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu外径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu内径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu長さ寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu左開先径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu左開先長さ寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu右開先径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu右開先長さ寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu左二開先径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu左二開先長さ寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu右二開先径寸法 As 作図ツール.bas共通変数.寸法渡し
    Private mstu右二開先長さ寸法 As 作図ツール.bas共通変数.寸法渡し

    Private mstuゴム巻径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstuゴム下巻径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu外径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu内径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu左開先径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu右開先径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu左二開先径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu右二開先径仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu左側面仕上 As 作図ツール.bas共通変数.仕上渡し
    Private mstu右側面仕上 As 作図ツール.bas共通変数.仕上渡し

    '寸法変数
    Private mstu寸法 As 作図ツール.bas共通変数.寸法
    ''' <summary>
    ''' Leader lines and chamfer dimensions use the same 寸法 type as the general dimension field.
    ''' </summary>
    Private mstu引出線 As 作図ツール.bas共通変数.寸法
    Private mstu面取り寸法 As 作図ツール.bas共通変数.寸法

    '仕上記号変数
    Private mstu仕上記号 As 作図ツール.bas共通変数.仕上記号

    ''' <summary>
    ''' Field initializers such as the connection and the flags run before InitializeComponent
    ''' creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
