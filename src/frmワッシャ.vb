' Edits and draws a flat washer. The user picks one of four washer types, a size from a global
' dimension table, which side of the reference point the washer grows toward, and whether the
' reference point moves after drawing. Settings live in table TM_平ワッシャ: the row with 作図番号 1 holds
' the working values and the row with 作図番号 0 holds the defaults used by reset. The event flag is
' held True during every load, so control changes made by code are ignored by 変更. Drawing saves
' first, then sends eight line commands built from the reference point and the chosen washer's
' dimensions.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class frmワッシャ
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gets its connection string in the load handler. Each read and write passes it to a fresh
    ''' adapter, and the adapter opens and closes it around Fill and Update.
    ''' </summary>
    Private Connection As OleDbConnection = New OleDbConnection
    ''' <summary>
    ''' Starts True so that change events raised while controls are being built are ignored. データ読込
    ''' sets it True at its start and clears it on success, and ワッシャ種類変更 clears it at its end.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True     'イベントを抑止するためのflag
    Private mbln編集中 As Boolean = False          'フォームの編集中を示す。
    Private mstrTarget As String
    ''' <summary>
    ''' One remembered size index per washer type, indexed by cbo型種類.SelectedIndex (0 to 3), so
    ''' switching type back restores the size last chosen for it.
    ''' </summary>
    Private mbytワッシャ(3) As Byte

    Private Sub 状態変更()

        ' frmPaint starts its leader line at a corner of this button, so the button must be moved
        ' before the form is repainted.
        If rdo基準点1_1.Checked = True Then
            btn基準点1.Left = 72
        Else
            btn基準点1.Left = 230
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the size list for the current type, then selects that type's remembered size.
    ''' </summary>
    Private Sub ワッシャ種類変更()
        Dim bytワッシャ種類 As Byte
        Dim bytloop As Byte

        bytワッシャ種類 = CByte(cbo型種類.SelectedIndex)
        cbo呼び.Items.Clear()

        ' The upper bound is inclusive, so gbytワッシャ数 holds the last index for the type, not a
        ' count.
        For bytloop = 0 To gbytワッシャ数(bytワッシャ種類)
            cbo呼び.Items.Add(gstuワッシャ(bytワッシャ種類, bytloop).str呼び & "  " & gstuワッシャ(bytワッシャ種類, bytloop).sng外径 & "×" & gstuワッシャ(bytワッシャ種類, bytloop).sng内径 & "×" & gstuワッシャ(bytワッシャ種類, bytloop).sng幅)
        Next

        ' With the flag clear, setting SelectedIndex raises SelectedIndexChanged, and 変更 then
        ' refreshes the dimension labels.
        cbo呼び.SelectedIndex = mbytワッシャ(bytワッシャ種類)

        mblnイベント停止 = False

    End Sub

	''' <summary>
	''' Saves the settings and the reference point before opening the parts form and closing this
	''' one.
	''' </summary>
	Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Dim btnボタン As Button

        btnボタン = CType(sender, Button)
        Me.Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        Dim New_form As New frm部品
        New_form.Show()
        Me.Close()

	End Sub

	''' <summary>
	''' Order matters: the type list must be filled before データ読込 sets cbo型種類.SelectedIndex from the
	''' stored row, and the size list can only be rebuilt once the type is known.
	''' </summary>
	Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim HelpProvider As New System.Windows.Forms.HelpProvider

        ' The help file is looked up in the application's startup folder, and F1 opens the topic
        ' by ID.
        HelpProvider.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HelpProvider.SetHelpKeyword(Me, "102060")

        ' Four entries, matching the four slots of mbytワッシャ.
        For bytloop As Byte = 0 To 3
            cbo型種類.Items.Add(gstrワッシャ名(bytloop))
        Next bytloop

        Connection.ConnectionString = gstr接続文字列                                 'Connetionプロパティの設定
        mstrTarget = ""
        データ読込(False)

        ワッシャ種類変更()
        状態変更()
        mbln編集中 = False
        Me.Cursor = Cursors.Default


	End Sub

    ''' <summary>
    ''' When bln初期化 is True it reads the defaults row (作図番号 0), otherwise the working row (作図番号 1).
    ''' Only the first matching row is used. If there is no row, DV.Item(0) throws, and the catch
    ''' shows the message and ends the application.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim lngSearch作図番号 As Long
        Dim DS As New DataSet
        Dim DA As New OleDbDataAdapter
        Dim DV As New DataView
        Dim RowView As DataRowView


        mblnイベント停止 = True                                   'イベントを抑止

        Try
            If bln初期化 = True Then
                lngSearch作図番号 = 0
            Else
                lngSearch作図番号 = 1
            End If

            DA = New OleDbDataAdapter("SELECT * FROM TM_平ワッシャ WHERE 作図番号 = " & lngSearch作図番号, Connection)

            DA.Fill(DS, "TM_平ワッシャ")                             'SELECT実行

            DV.Table = DS.Tables("TM_平ワッシャ")
            RowView = DV.Item(0)                                     'データセットの抽出

            'データを読み込む
            If RowView.Item("基準点1") = True Then
                rdo基準点1_1.Checked = True
            Else
                rdo基準点1_2.Checked = True
            End If

            ' Raises no rebuild here because the flag is set, so callers must call ワッシャ種類変更
            ' afterwards.
            cbo型種類.SelectedIndex = CInt(RowView.Item("型種類"))
            ' Each stored size column fills a slot of the per-type array, and ワッシャ種類変更 later
            ' selects the slot for the loaded type.
            mbytワッシャ(0) = CByte(RowView.Item("呼び_S"))
            mbytワッシャ(1) = CByte(RowView.Item("呼び_M"))
            mbytワッシャ(2) = CByte(RowView.Item("呼び_M"))
            mbytワッシャ(3) = CByte(RowView.Item("呼び_W"))

            chk基準点移動.Checked = CBool(RowView.Item("基準点移動"))

            ' Cleared only on success. The failure path ends the program anyway.
            mblnイベント停止 = False
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Always writes the working row (作図番号 1), so the defaults row stays intact as the source for
    ''' reset. It re-reads the row, overwrites its fields from the controls, and lets the command
    ''' builder produce the UPDATE.
    ''' </summary>
    Private Sub データ書込()
        Dim DS As New DataSet
        Dim DA As New OleDbDataAdapter
        Dim DV As New DataView
        Dim RowView As DataRowView
        Dim QB As New OleDbCommandBuilder

        Try

            DA = New OleDbDataAdapter("SELECT * FROM TM_平ワッシャ WHERE 作図番号 = 1;", Connection)

            DA.Fill(DS, "TM_平ワッシャ")                   'SELECT実行

            DV.Table = DS.Tables("TM_平ワッシャ")
            RowView = DV.Item(0)                                     'データセットの抽出

            'データを書き込む
            RowView.Item("基準点1") = rdo基準点1_1.Checked
            ' Stored as the list index, so データ読込 can assign it straight back to SelectedIndex.
            RowView.Item("型種類") = cbo型種類.SelectedIndex
            RowView.Item("呼び_S") = mbytワッシャ(0)
            RowView.Item("呼び_M") = mbytワッシャ(1)
            RowView.Item("呼び_W") = mbytワッシャ(3)

            RowView.Item("基準点移動") = chk基準点移動.Checked

            'データセットの更新
            QB.DataAdapter = DA
            ' The command builder derives the UPDATE from the SELECT, which needs the table to
            ' return a key column. Only the one edited row is sent.
            DA.Update(DS, "TM_平ワッシャ")                 '更新

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Enter on any of the five input controls moves focus along a fixed loop instead of its
    ''' default effect.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo型種類.KeyPress, cbo呼び.KeyPress, rdo基準点1_1.KeyPress, rdo基準点1_2.KeyPress, chk基準点移動.KeyPress

        '========================================================================================
        '   機能：   Enterキーが押された時に、タブオーダの制御を行う。
        '========================================================================================
        Dim key_code As Short = Asc(e.KeyChar)

        ' Asc gives 13 for the Enter character, the same value as Keys.Enter.
        If key_code = System.Windows.Forms.Keys.Enter Then
            タブ管理(sender)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Focus cycles option buttons → type → size → checkbox, then back to whichever option button
    ''' is checked, so the loop restarts at the current choice.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        '========================================================================================
        '   機能：   Enterキーが押された時に、タブオーダの制御を行う。
        '========================================================================================

        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            cbo型種類.Focus()
        ElseIf sender Is cbo型種類 Then
            cbo呼び.Focus()
        ElseIf sender Is cbo呼び Then
            chk基準点移動.Focus()
        ElseIf sender Is chk基準点移動 Then
            If rdo基準点1_1.Checked = True Then
                rdo基準点1_1.Focus()
            Else
                rdo基準点1_2.Focus()
            End If
        End If


    End Sub

    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo呼び.SelectedIndexChanged, cbo型種類.SelectedIndexChanged, rdo基準点1_1.CheckedChanged, rdo基準点1_2.CheckedChanged

        If mblnイベント停止 = True Then
            Exit Sub                        'イベントを抑止するためのflag
        End If

        ' The leader line in the diagram depends on the chosen side, so the button is moved and
        ' the form repainted.
        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            状態変更()
            Me.Invalidate()
        End If

        If sender Is cbo型種類 Then
            ワッシャ種類変更()
        End If

        If sender Is cbo呼び Then
            ' Records the size for the current type before its outer diameter, inner diameter and
            ' width are copied into the labels.
            mbytワッシャ(cbo型種類.SelectedIndex) = CByte(cbo呼び.SelectedIndex)         'ワッシャを入力

            lbl外径_h.Text = gstuワッシャ(cbo型種類.SelectedIndex, cbo呼び.SelectedIndex).sng外径
            lbl内径_h.Text = gstuワッシャ(cbo型種類.SelectedIndex, cbo呼び.SelectedIndex).sng内径
            lbl幅_h.Text = gstuワッシャ(cbo型種類.SelectedIndex, cbo呼び.SelectedIndex).sng幅

            If cbo型種類.SelectedIndex = 2 Then
                mbytワッシャ(1) = CByte(cbo呼び.SelectedIndex)         'Mねじの時だけラージにも
            ElseIf cbo型種類.SelectedIndex = 1 Then
                mbytワッシャ(2) = CByte(cbo呼び.SelectedIndex)         'ならしの時だけJISにも
            End If

        End If


    End Sub

    ''' <summary>
    ''' Draws a fixed-pixel schematic of the washer's cross-section. The section is two rectangles
    ''' at x 180–188, covering y 144–174 and 214–244. Dimension lines sit at x 125 (outer diameter),
    ''' x 276 (inner diameter) and y 260 (width). There is a leader from the reference button, a red
    ''' dashed centre line at y 194, and dashed hidden lines for the hole.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim objGraphics As Graphics = CreateGraphics()
        Dim objBlackPen As New Pen(System.Drawing.Color.Black, 1)        '黒のペン
        Dim objRedPen As New Pen(System.Drawing.Color.Red, 1)            '赤のペン
        Dim sngY内上, sngY内下, sng内径寸法X, sng内径補助X2, sng内径補助X1 As Single   '座標
        Dim sngX右 As Single = 188
        sngY内上 = 174
        sngY内下 = 214
        Dim sng指示X, sng指示Y, sng基準点X, sng基準点Y, sng中心線X2, sng中心線X1 As Single   '座標
        Dim sngY外上 As Single = sngY内上 - 30
        Dim sngY外下 As Single = sngY内下 + 30
        sng中心線X1 = 170
        sng中心線X2 = sngX右 + 10
        Dim sng外径寸法X As Single = 125
        Dim sng外径補助X2 As Single
        Dim sng外径補助X1 As Single = 173
        sng外径補助X2 = sng外径寸法X - 7
        sng内径寸法X = sngX右 + 88
        sng内径補助X1 = sngX右 + 7
        sng内径補助X2 = sng内径寸法X + 7
        Dim sng幅寸法Y As Single = sngY外下 + 16
        Dim sng幅補助Y2 As Single
        Dim sng幅補助Y1 As Single = sngY外下 + 7
        sng幅補助Y2 = sng幅寸法Y + 7

        ' The red pen first draws the centre line with 10-on, 4-off dashes, and is switched to
        ' 5-on, 3-off before the hidden lines. The drawing order therefore depends on this reuse.
        objRedPen.DashPattern = New Single() {10, 4}    '表示が点線のペンに変える

        ' For side 1 the leader runs from the button's bottom-right corner to x 175, left of the
        ' section. For the other side it runs from the bottom-left corner to x 193 (188 + 5). Both
        ' end at y 187.
        If rdo基準点1_1.Checked Then
            sng基準点X = btn基準点1.Left + btn基準点1.Width        'ボタン右下から
            sng指示X = 175
        Else
            sng基準点X = btn基準点1.Left                           'ボタン左下から
            sng指示X = sngX右 + 5
        End If
        sng基準点Y = btn基準点1.Top + btn基準点1.Height
        sng指示Y = 187

        'ワッシャの断面
        objGraphics.DrawLine(objBlackPen, 180, sngY外上, 180, sngY内上)
        objGraphics.DrawLine(objBlackPen, 180, sngY外下, 180, sngY内下)
        objGraphics.DrawLine(objBlackPen, sngX右, sngY外上, sngX右, sngY内上)
        objGraphics.DrawLine(objBlackPen, sngX右, sngY外下, sngX右, sngY内下)
        objGraphics.DrawLine(objBlackPen, 180, sngY外上, sngX右, sngY外上)
        objGraphics.DrawLine(objBlackPen, 180, sngY外下, sngX右, sngY外下)
        objGraphics.DrawLine(objBlackPen, 180, sngY内上, sngX右, sngY内上)
        objGraphics.DrawLine(objBlackPen, 180, sngY内下, sngX右, sngY内下)

        '外径の寸法線
        objGraphics.DrawLine(objBlackPen, sng外径寸法X, sngY外上, sng外径寸法X, sngY外下)
        objGraphics.DrawLine(objBlackPen, sng外径補助X1, sngY外上, sng外径補助X2, sngY外上)
        objGraphics.DrawLine(objBlackPen, sng外径補助X1, sngY外下, sng外径補助X2, sngY外下)

        '内径の寸法線
        objGraphics.DrawLine(objBlackPen, sng内径寸法X, sngY内上, sng内径寸法X, sngY内下)
        objGraphics.DrawLine(objBlackPen, sng内径補助X1, sngY内上, sng内径補助X2, sngY内上)
        objGraphics.DrawLine(objBlackPen, sng内径補助X1, sngY内下, sng内径補助X2, sngY内下)

        '幅の寸法線
        objGraphics.DrawLine(objBlackPen, 180, sng幅寸法Y, sngX右, sng幅寸法Y)
        objGraphics.DrawLine(objBlackPen, 180, sng幅補助Y1, 180, sng幅補助Y2)
        objGraphics.DrawLine(objBlackPen, sngX右, sng幅補助Y1, sngX右, sng幅補助Y2)

        objGraphics.DrawLine(objBlackPen, sng基準点X, sng基準点Y, sng指示X, sng指示Y)               '基準点座標

        objGraphics.DrawLine(objRedPen, sng中心線X1, 194, sng中心線X2, 194)              '赤の中心線
        objRedPen.DashPattern = New Single() {5, 3}         '表示が点線のペンに変える
        objGraphics.DrawLine(objRedPen, 180, sngY内上, 180, sngY内下)        '穴の隠れ線
        objGraphics.DrawLine(objRedPen, sngX右, sngY内上, sngX右, sngY内下)  '穴の隠れ線

        ' Both pens and the Graphics object are created in this handler on every paint, so they
        ' are disposed before it returns.
        objBlackPen.Dispose()
        objRedPen.Dispose()

        objGraphics.Dispose()

    End Sub

	''' <summary>
	''' Loads the defaults row into the controls and array and redraws, but writes nothing. The
	''' working row is only overwritten on the next save by 戻る or 作図.
	''' </summary>
	Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click

        If MsgBoxResult.No = MsgBox("初期化しますか？", vbQuestion + vbYesNo, "初期化") Then
            Exit Sub
        End If

        データ読込(True)

        ワッシャ種類変更()
        Me.Invalidate()

    End Sub

	''' <summary>
	''' Saves first, so the stored settings match what is drawn.
	''' </summary>
	Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click

        データ書込()
        基準点書込()

        Dim OBJ As String
        Dim lngRet As Long
        Dim sng原点外径, sng原点内径, sng原点幅 As Single
        Dim sng点X1, sng点Y1, sng点Y2, sng点Y3, sng点Y4 As Single

        sng原点外径 = gstuワッシャ(cbo型種類.SelectedIndex, cbo呼び.SelectedIndex).sng外径
        sng原点内径 = gstuワッシャ(cbo型種類.SelectedIndex, cbo呼び.SelectedIndex).sng内径
        sng原点幅 = gstuワッシャ(cbo型種類.SelectedIndex, cbo呼び.SelectedIndex).sng幅

        ' The washer extends by its width toward +X for side 1 and toward −X otherwise. Example:
        ' reference (100, 50) with outer 20, inner 10.5 and width 2 on side 1 gives X1 102, Y1 60,
        ' Y2 40, Y3 55.25 and Y4 44.75.
        If rdo基準点1_1.Checked Then
            sng点X1 = gsng基準点1X + sng原点幅
        Else
            sng点X1 = gsng基準点1X - sng原点幅
        End If
        sng点Y1 = gsng基準点1Y + sng原点外径 * 0.5
        sng点Y2 = gsng基準点1Y - sng原点外径 * 0.5
        sng点Y3 = gsng基準点1Y + sng原点内径 * 0.5
        sng点Y4 = gsng基準点1Y - sng原点内径 * 0.5

        '命令の準備
        lngRet = 命令準備()
        ' A return value of 0 from 命令準備 aborts before any line is sent. Otherwise the same value
        ' is passed to every MSG送信.
        If lngRet = 0 Then Exit Sub

        ' Each command is "_LINE", a start point and an end point, each ended by a carriage
        ' return, plus one more carriage return. "0.####" gives at most four decimals with no
        ' trailing zeros, so 102 becomes "102" and 55.25 stays "55.25".
        OBJ = "_LINE" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y1.ToString("0.####") & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y3.ToString("0.####") & vbCr & vbCr
        MSG送信(lngRet, OBJ)

        OBJ = "_LINE" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y2.ToString("0.####") & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y4.ToString("0.####") & vbCr & vbCr

        MSG送信(lngRet, OBJ)

        OBJ = "_LINE" & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y1.ToString("0.####") & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y3.ToString("0.####") & vbCr & vbCr

        MSG送信(lngRet, OBJ)

        OBJ = "_LINE" & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y2.ToString("0.####") & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y4.ToString("0.####") & vbCr & vbCr
        MSG送信(lngRet, OBJ)

        ' The first four commands draw the vertical edges from outer to inner diameter on both
        ' faces. These last four draw the horizontal outer and inner edges between the faces.
        OBJ = "_LINE" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y1.ToString("0.####") & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y1.ToString("0.####") & vbCr & vbCr
        MSG送信(lngRet, OBJ)

        OBJ = "_LINE" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y2.ToString("0.####") & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y2.ToString("0.####") & vbCr & vbCr
        MSG送信(lngRet, OBJ)


        OBJ = "_LINE" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y3.ToString("0.####") & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y3.ToString("0.####") & vbCr & vbCr
        MSG送信(lngRet, OBJ)

        OBJ = "_LINE" & vbCr & _
                gsng基準点1X.ToString("0.####") & "," & _
                sng点Y4.ToString("0.####") & vbCr & _
                sng点X1.ToString("0.####") & "," & _
                sng点Y4.ToString("0.####") & vbCr & vbCr
        MSG送信(lngRet, OBJ)

        '作図後に原点を移動
        If chk基準点移動.Checked Then

            ' Only X moves, to the far face, so a following part starts where this washer ends. Y
            ' is unchanged.
            gsng基準点1X = sng点X1

        End If

    End Sub

    Private Sub btn基準点_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        ' The form is disabled while 基準点指定 runs, so the user cannot use it until the call returns.
        Me.Enabled = False
        基準点指定(Me, 1)
        Me.Enabled = True
    End Sub

End Class
