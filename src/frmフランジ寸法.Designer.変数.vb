' Holds the form's controls, an OLE DB connection with a data set and adapter, two Boolean flags,
' and one private value per feature of type 寸法渡し or 仕上渡し, plus three 寸法 values and one 仕上記号
' instance. The constructor only calls InitializeComponent. Dispose releases components before the
' base form.
Imports System.Data.OleDb
Imports JRO
Imports C1.Win.C1TrueDBGrid
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmフランジ寸法
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields start as Nothing, so Handles clauses bound to them fire only after a
    ''' control is assigned to the field.
    ''' </summary>
    Friend WithEvents txt寸法_中繰り長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_中繰り径 As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_中繰り径 As System.Windows.Forms.Label
    Friend WithEvents txt寸法_中繰り径 As System.Windows.Forms.TextBox
    Friend WithEvents btn寸法_二段目長さ As System.Windows.Forms.Button
    Friend WithEvents lbl寸法_二段目長さ As System.Windows.Forms.Label
    Friend WithEvents txt寸法_二段目長さ As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_右側面 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_右側面 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_右側面 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_左側面 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_左側面 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_左側面 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_中繰り径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_中繰り径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_中繰り径 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_二段目内径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_二段目内径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_二段目内径 As System.Windows.Forms.TextBox
    Friend WithEvents btn仕上_鍔径 As System.Windows.Forms.Button
    Friend WithEvents lbl仕上_鍔径 As System.Windows.Forms.Label
    Friend WithEvents txt仕上_鍔径 As System.Windows.Forms.TextBox
    Friend WithEvents btn引出線 As System.Windows.Forms.Button
    Friend WithEvents btn面取り寸法 As System.Windows.Forms.Button
    Friend WithEvents btn寸法 As System.Windows.Forms.Button
    Friend WithEvents btn仕上記号 As System.Windows.Forms.Button

    ''' <summary>
    ''' The connection, data set and adapter are created with the form, so they exist before any
    ''' method runs.
    ''' </summary>
    Private Connection As New OleDbConnection
    Private setクララ As New DataSet
    Private adaフランジ As New OleDbDataAdapter
    ''' <summary>
    ''' This flag starts True and mbln編集中 starts False; code that reads them sees these values until
    ''' something assigns them.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    Private mbln編集中 As Boolean = False


    Private mstrTarget As String
    Private mstu外径寸法 As 寸法渡し
    Private mstu内径寸法 As 寸法渡し
    Private mstu全長寸法 As 寸法渡し
    Private mstu鍔径寸法 As 寸法渡し
    Private mstu鍔長さ寸法 As 寸法渡し
    Private mstuハメ込み長さ寸法 As 寸法渡し
    Private mstu一段目長さ寸法 As 寸法渡し
    Private mstu二段目内径寸法 As 寸法渡し
    Private mstu二段目長さ寸法 As 寸法渡し
    Private mstu中繰り径寸法 As 寸法渡し
    Private mstu中繰り長さ寸法 As 寸法渡し
    Private mstu外径仕上 As 仕上渡し
    Private mstu内径仕上 As 仕上渡し
    Private mstu左側面仕上 As 仕上渡し
    Private mstu右側面仕上 As 仕上渡し
    Private mstu鍔径仕上 As 仕上渡し
    Private mstu二段目内径仕上 As 仕上渡し
    Private mstu中繰り径仕上 As 仕上渡し

    Private mstu寸法 As 寸法
    Private mstu引出線 As 寸法
    Private mstu面取り寸法 As 寸法
    ''' <summary>
    ''' Only this field uses New; the other 寸法 and 寸法渡し or 仕上渡し fields hold their type's default
    ''' until assigned.
    ''' </summary>
    Private mstu仕上記号 As New 仕上記号

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing components throws.
        Try
            ' Managed components are released only on explicit disposal; with disposing False,
            ' only the base form's cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
