' Holds the form's designer-side half: disposal of its components plus per-instance state, namely
' an OLE DB connection object, two flags (mblnイベント停止 starting True, mbln編集中 starting False), a
' target name, and fields of the bas共通変数 types for each dimension and finish.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmロール寸法
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if releasing the
        ' container throws.
        Try
            ' The container is released only on an explicit dispose, not from a finalizer, and is
            ' skipped when no component created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn仕上_ゴム下巻径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_ゴム下巻径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_ゴム下巻径 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Created with no connection string, so it stays closed until other code configures and opens
    ''' it.
    ''' </summary>
    Dim Connection As New System.Data.OleDb.OleDbConnection
    Dim mblnイベント停止 As Boolean = True

    Dim mbln編集中 As Boolean = False           '作図中
    Dim mstrTarget As String                    'ターゲットコントロール名

    Dim mstuゴム巻径寸法 As bas共通変数.寸法渡し
    Dim mstuゴム下巻径寸法 As bas共通変数.寸法渡し
    Dim mstuゴム巻長さ寸法 As bas共通変数.寸法渡し

    Dim mstu外径寸法 As bas共通変数.寸法渡し
    Dim mstu内径寸法 As bas共通変数.寸法渡し
    Dim mstu長さ寸法 As bas共通変数.寸法渡し

    Dim mstu左開先径寸法 As bas共通変数.寸法渡し
    Dim mstu左開先長さ寸法 As bas共通変数.寸法渡し
    Dim mstu左二段目開先径寸法 As bas共通変数.寸法渡し
    Dim mstu左二段目開先長さ寸法 As bas共通変数.寸法渡し
    Dim mstu右開先径寸法 As bas共通変数.寸法渡し
    Dim mstu右開先長さ寸法 As bas共通変数.寸法渡し
    Dim mstu右二段目開先径寸法 As bas共通変数.寸法渡し
    Dim mstu右二段目開先長さ寸法 As bas共通変数.寸法渡し

    Dim mstuゴム巻径仕上 As bas共通変数.仕上渡し
    Dim mstuゴム下巻径仕上 As bas共通変数.仕上渡し
    Dim mstu外径仕上 As bas共通変数.仕上渡し
    Dim mstu内径仕上 As bas共通変数.仕上渡し
    Dim mstu左開先径仕上 As bas共通変数.仕上渡し
    Dim mstu左二段目開先径仕上 As bas共通変数.仕上渡し
    Dim mstu右開先径仕上 As bas共通変数.仕上渡し
    Dim mstu右二段目開先径仕上 As bas共通変数.仕上渡し

    Dim mstu寸法 As bas共通変数.寸法
    Dim mstu引出線 As bas共通変数.寸法
    Dim mstu面取り寸法 As bas共通変数.寸法
    Dim mstu仕上記号 As bas共通変数.仕上記号

    ''' <summary>
    ''' Only builds the controls; every field keeps its declared initial value.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
