' Edits the settings for a weld symbol (shape, direction and size), previews the chosen shape
' around a fixed reference point, and saves or sends those settings for drawing. Settings are read
' from and written to table TM_溶接: row 作図番号 = 1 holds the current values, and row 0 holds the
' defaults that the reset button loads. Selection events repaint the preview and move the
' reference-point button. The flag mblnイベント停止 mutes those events while code changes the combo
' boxes. The committed size lives in msngサイズ rather than in the text box, and both saving and
' output use that field.
Option Explicit On
Option Strict On

Imports System.Data.OleDb
Public Class frm溶接
    '変数と定数の定義
    Private Const mcon基準位置X As Single = 330
    Private Const mcon基準位置Y As Single = 90
    Private Const mcon縦距離 As Single = 25 '罫書縦
    Private Const mcon横距離 As Single = 40 '罫書横
    ''' <summary>
    ''' Holds only a connection string, set in frmLoad; the data adapters open and close it
    ''' themselves during Fill and Update.
    ''' </summary>
    Private Connection As New OleDbConnection

    ''' <summary>
    ''' Starts True so SelectedIndexChanged events raised while the form is filled are ignored until
    ''' データ読込 or 方向項目変更 clears it.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by any TextChanged on the size box; テキスト更新 re-parses the text only while this is True
    ''' and then clears it.
    ''' </summary>
    Private mbln編集中 As Boolean = False

    ''' <summary>
    ''' Name of the text box that has already had select-all on mouse down; empty when none has.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' Committed weld size, always kept between 0.001 and 9999.999 by テキスト更新. Saving and output
    ''' read this value, not the text box.
    ''' </summary>
    Private msngサイズ As Single

    ''' <summary>
    ''' Swaps which direction combo is visible and relabels the four-item list for the current
    ''' shape. Run it after the shape changes, and run it last in each reload because it clears the
    ''' event-mute flag.
    ''' </summary>
    Private Sub 方向項目変更()
        '項目を変更したときに状態を更新する
        mblnイベント停止 = True

        ' Keeps the previous index so the four-way direction survives a relabel. This relies on
        ' cbo方向 having a selection, which データ読込 ensures by setting it to 0 for shapes 4 and 6.
        Dim Old方向 As Byte = CByte(cbo方向.SelectedIndex)
        Select Case cbo図形種類.SelectedIndex
            Case 4, 6 '深い溶接1/4、半菱形
                cbo方向2.Visible = True
                cbo方向.Visible = False
            Case Else
                cbo方向2.Visible = False
                cbo方向.Visible = True

                ' Clearing and re-adding items raises SelectedIndexChanged; the mute flag set
                ' above keeps 変更 from repainting on these changes.
                cbo方向.Items.Clear()
                With cbo方向.Items
                    Select Case cbo図形種類.SelectedIndex
                        Case 0, 3, 5, 7 '半円、深い溶接半円、半角、1/2角
                            .Add("右")
                            .Add("上")
                            .Add("左")
                            .Add("下")
                        Case 1, 2, 8
                            .Add("右上")
                            .Add("左上")
                            .Add("左下")
                            .Add("右下")
                    End Select
                End With
                ' Index 0–3 has the same meaning in both label sets (right/up-right first, going
                ' counter-clockwise), so only the wording changes.
                cbo方向.SelectedIndex = Old方向
        End Select

        ' Clearing the flag here, not in the caller, lets 変更 react to the user again once the
        ' lists are consistent.
        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Moves btn基準点1 into the quadrant that matches the current direction so it sits at the far end
    ''' of the leader line that frmPaint draws.
    ''' </summary>
    Private Sub 状態変更()
        '項目を変更したときに状態を更新する

        Dim 今の方向 As Byte
        ' This folding of the eight-way list into four directions must stay identical to the one
        ' in frmPaint, or the button and the leader line drift apart.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 2, 3, 5, 7, 8
                今の方向 = CByte(cbo方向.SelectedIndex)
            Case Else
                '深い溶接1/4、半菱形
                Select Case cbo方向2.SelectedIndex
                    Case 0, 2 '右(上),上(右)
                        今の方向 = 0
                    Case 1, 6 '右(下),下(左)
                        今の方向 = 3
                    Case 3, 4 '上(左),左(上)
                        今の方向 = 1
                    Case Else '左(下),下(右)
                        今の方向 = 2
                End Select
        End Select
        ' Each case puts one corner of the button on the leader line's end point. For example,
        ' direction 0 puts the top-right corner at (290, 115).
        Select Case 今の方向
            Case 0 '右
                ' Subtracting the width makes the button's right edge land on x = 290 whatever
                ' size the designer gave it.
                btn基準点1.Left = CInt(290 - btn基準点1.Width)
                btn基準点1.Top = 115
            Case 1 '上
                btn基準点1.Left = 370
                btn基準点1.Top = 115
            Case 2 '左
                btn基準点1.Left = 370
                btn基準点1.Top = CInt(65 - btn基準点1.Height)
            Case Else '下
                btn基準点1.Left = CInt(290 - btn基準点1.Width)
                btn基準点1.Top = CInt(65 - btn基準点1.Height)
        End Select
    End Sub

    ''' <summary>
    ''' Saves the current settings before leaving, so the next visit reopens with them from row 1.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Cursor = Cursors.WaitCursor

        データ書込()
        基準点書込()

        ' Opens the main menu before closing this form so the application keeps an open window.
        Dim frm As New frmメインメニュー
        frm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the combo boxes, loads the saved row, and then positions and relabels the controls. It
    ''' clears the edit flag because loading the size text raises TextChanged.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルプファイルの設定
        Dim hpv名 As New HelpProvider
        ' The help file is looked up next to the executable, and F1 opens the topic given by the
        ' keyword below.
        hpv名.HelpNamespace = Application.StartupPath & "\kurara.chm"

        'ヘルプファイル表示画面の指定
        hpv名.SetHelpNavigator(Me, HelpNavigator.TopicId)

        'トピックの設定 ID
        hpv名.SetHelpKeyword(Me, "113000")

        With cbo図形種類.Items
            .Add("半円")
            .Add("1/4円")
            .Add("逆1/4円")
            .Add("深半円30度")
            .Add("深1/4円30度")
            .Add("深半円60度")
            .Add("深1/4円60度")
            .Add("半菱形")
            .Add("1/4菱形")
        End With

        With cbo方向.Items
            .Add("右")
            .Add("上")
            .Add("左")
            .Add("下")
        End With

        With cbo方向2.Items
            .Add("右(上側)")
            .Add("右(下側)")
            .Add("上(右側)")
            .Add("上(左側)")
            .Add("左(上側)")
            .Add("左(下側)")
            .Add("下(右側)")
            .Add("下(左側)")
        End With
        ' Both direction combos share one spot on the form; 方向項目変更 shows only one of them at a
        ' time.
        cbo方向2.Left = cbo方向.Left

        ' The connection string comes from a shared global; this form only reads it.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""

        データ読込(False)
        状態変更()
        方向項目変更()
        ' Without this reset, the first Validating would re-parse and rewrite the text the load
        ' just set.
        mbln編集中 = False

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads one TM_溶接 row into the controls and msngサイズ. Passing True reads the defaults row (作図番号
    ''' 0), and False reads the working row (1). Any failure, including a missing row, shows the
    ''' message and ends the application.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        'ハードディスクから図面を読み込む準備
        Dim intデータ番号 As Long
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        Dim dv As New DataView
        Dim dr As DataRowView

        mblnイベント停止 = True

        Try
            ' The SQL text is built only from this fixed 0 or 1, never from user input.
            If (bln初期化) Then
                intデータ番号 = 0
            Else
                intデータ番号 = 1
            End If
            da = New OleDbDataAdapter("SELECT * " & _
                  "FROM TM_溶接 " & _
                  "WHERE 作図番号 = " & CStr(intデータ番号), Me.Connection)
            da.Fill(ds, "TM_溶接")

            'データビューの作成
            dv.Table = ds.Tables("TM_溶接")

            'データロウビューの作成
            dr = dv(0)

            ' dv(0) takes the first matching row. If that row is absent, the index throws and
            ' control goes to the Catch block below.
            msngサイズ = CSng(dr("サイズ"))
            ' The shape index is set before the direction because the stored direction is read as
            ' an index into the list that matches this shape.
            cbo図形種類.SelectedIndex = CInt(dr("図形種類"))

            '図形、方向設定
            If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 6 Then
                ' Shapes 4 and 6 store an eight-way index (0–7); the others store a four-way index
                ' (0–3). The unused combo is set to 0 so it always has a valid selection.
                cbo方向2.SelectedIndex = CInt(dr("方向"))
                cbo方向.SelectedIndex = 0
            Else
                cbo方向.SelectedIndex = CInt(dr("方向"))
                cbo方向2.SelectedIndex = 0
            End If

            txtサイズ.Text = msngサイズ.ToString("0.####")

            ' Only reached on success. After a failure the application ends, so the flag is never
            ' left muted with the form still in use.
            mblnイベント停止 = False
        Catch ex As Exception '異常終了
            ' End stops the whole process at once, so an unreadable settings table keeps the form
            ' from ever working on bad data.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current shape, direction and size back into row 作図番号 1 using a fill–edit–update
    ''' round trip. A failure shows the message and ends the application.
    ''' </summary>
    Private Sub データ書込()
        'ハードディスクに図面を書き込む準備
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        Dim dv As New DataView
        Dim dr As DataRowView
        Dim cb As New OleDbCommandBuilder
        Try
            ' The row is read again so the data adapter has an original row to compare against
            ' when it builds the UPDATE.
            da = New OleDbDataAdapter("SELECT * " & _
                  "FROM TM_溶接 " & _
                  "WHERE 作図番号 = 1;", Me.Connection)
            da.Fill(ds, "TM_溶接")

            'データビューの作成
            dv.Table = ds.Tables("TM_溶接")

            'データロウビューの作成
            dr = dv(0)
            ' Editing through the DataRowView changes the underlying DataRow, which marks it
            ' Modified for the update below.
            dr("図形種類") = cbo図形種類.SelectedIndex
            ' The direction is taken from the combo that matches the shape, mirroring how データ読込
            ' reads it back.
            If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 6 Then
                dr("方向") = cbo方向2.SelectedIndex
            Else
                dr("方向") = cbo方向.SelectedIndex
            End If
            dr("サイズ") = msngサイズ

            ' Assigning the adapter lets OleDbCommandBuilder generate the UPDATE from the SELECT.
            ' This needs TM_溶接 to expose a primary key or unique column.
            cb.DataAdapter = da
            ' Only the one modified row is sent to the database.
            da.Update(ds, "TM_溶接")
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves the user through the form in place of Tab. In the size box, the first Enter
    ''' commits and selects all the text, and a second Enter moves on.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtサイズ.KeyPress, cbo図形種類.KeyPress, cbo方向.KeyPress, cbo方向2.KeyPress
        'Enterキーが押された場合、KeyChar プロパティに
        'vbcrの値を代入するのはSystem.Windows.Forms.Keysクラスです
        'VB.NETの場合、キー名に対応した値を格納するのが
        'System.Windows.Forms.Keysクラスです。
        '※vbcr定数は、VB.NET環境ではサポートされておりません

        Select Case CShort(Asc(e.KeyChar))
            ' The Enter key's character code and the Keys.Enter value are both 13, so this
            ' comparison catches the Enter key.
            Case CShort(System.Windows.Forms.Keys.Enter)
                If TypeOf sender Is System.Windows.Forms.TextBox Then
                    Dim txtTemp As System.Windows.Forms.TextBox
                    txtTemp = CType(sender, System.Windows.Forms.TextBox)
                    テキスト更新(sender)
                    ' If the text is not already fully selected, Enter only selects it, letting
                    ' the user check the committed value before moving on.
                    If txtTemp.SelectionLength <> Len(txtTemp.Text) Then
                        txtTemp.SelectionStart = 0
                        txtTemp.SelectionLength = Len(txtTemp.Text)
                    Else
                        タブ管理(sender)
                    End If
                Else
                    タブ管理(sender)
                End If
                ' Marks the key as handled so the Enter character gets no further processing by
                ' the control.
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Selecting everything on keyboard entry lets the user type a new size without clearing the
    ''' old one first.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtサイズ.Enter
        Dim txtTemp As System.Windows.Forms.TextBox
        txtTemp = CType(sender, System.Windows.Forms.TextBox)
        txtTemp.SelectAll()
    End Sub

    ''' <summary>
    ''' A mouse click normally places the caret and undoes the select-all from Enter. Doing it on
    ''' the first click only keeps later clicks free for placing the caret.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtサイズ.MouseDown
        Dim txtTemp As System.Windows.Forms.TextBox

        txtTemp = CType(sender, System.Windows.Forms.TextBox)
        ' mstrTarget holds the box that has already had this treatment; テキスト_Leave clears it so
        ' the next visit selects all again.
        If (mstrTarget <> txtTemp.Name) Then
            mstrTarget = txtTemp.Name
            txtTemp.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the name here re-arms select-all for the next click after focus returns.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtサイズ.Leave
        Dim txtTemp As System.Windows.Forms.TextBox

        txtTemp = CType(sender, System.Windows.Forms.TextBox)

        If (mstrTarget = txtTemp.Name) Then
            mstrTarget = ""
        End If
    End Sub

    ''' <summary>
    ''' Any change, including ones made by code, marks the text as needing a re-parse by テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtサイズ.TextChanged
        mbln編集中 = True
    End Sub

    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtサイズ.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Commits the size text into msngサイズ, clamped to 0.001–9999.999, then rewrites the box with up
    ''' to four decimals. It is called from both Validating and Enter.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txtTemp As System.Windows.Forms.TextBox

        txtTemp = CType(sender, System.Windows.Forms.TextBox)
        ' With no pending edit, nothing is re-parsed, so repeated Enter presses on an unchanged
        ' value cost nothing.
        If mbln編集中 Then
            ' Text that is not numeric leaves msngサイズ unchanged, and the line after this If
            ' restores the last good value into the box.
            If IsNumeric(txtTemp.Text) Then
                ' Examples: "12345" becomes 9999.999, "0" or "-3" becomes 0.001, and "2.50"
                ' becomes 2.5, shown as "2.5".
                If CDbl(txtTemp.Text) > 9999.999F Then
                    msngサイズ = 9999.999
                ElseIf CDbl(txtTemp.Text) < 0.001F Then
                    msngサイズ = 0.001
                Else
                    msngサイズ = CSng(txtTemp.Text)
                End If
            End If
            ' The "0.####" format drops trailing zeros and keeps at most four decimals, so "3.000"
            ' is shown as "3".
            txtTemp.Text = msngサイズ.ToString("0.####")
            ' Cleared after the rewrite because setting Text above raises TextChanged, which sets
            ' the flag again.
            mbln編集中 = False
        End If
    End Sub

    ''' <summary>
    ''' Focus order: shape, then whichever direction combo is showing, then size, then back to
    ''' shape.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        'タブ制御
        If sender Is cbo図形種類 Then
            ' CanFocus is False for the hidden combo, so this picks the one that 方向項目変更 left
            ' visible.
            If cbo方向.CanFocus Then
                cbo方向.Focus()
            Else
                cbo方向2.Focus()
            End If
        ElseIf (sender Is cbo方向) Or (sender Is cbo方向2) Then
            txtサイズ.Focus()
        ElseIf (sender Is txtサイズ) Then
            cbo図形種類.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shared SelectedIndexChanged handler for all three combos. It does nothing while the mute
    ''' flag is set by loads and relabels.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo図形種類.SelectedIndexChanged, cbo方向.SelectedIndexChanged, cbo方向2.SelectedIndexChanged
        If Not mblnイベント停止 Then
            ' Invalidate only queues a repaint, so frmPaint runs after the relabel and reposition
            ' below.
            Me.Invalidate()
            ' Only a shape change can change which direction combo is showing or what its items
            ' say.
            If sender Is cbo図形種類 Then
                方向項目変更()
            End If
            状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Draws the preview: a filled shape for the chosen type and direction around (330, 90), a
    ''' crosshair through that point, and a leader line toward the reference-point button. Every
    ''' coordinate is a fixed pixel value; the weld size does not change the preview.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        '罫書をする
        Dim sng座標X As Single
        Dim sng座標Y As Single
        Dim sng座標幅 As Single
        Dim sng開始角度 As Single
        Dim byt方向 As Byte
        ' The crosshair and leader line are drawn through this separately created Graphics, which
        ' is disposed at the end; the filled paths use e.Graphics.
        Dim myGraphics As Graphics = Me.CreateGraphics()
        Dim myPen As New Pen(Color.Black, 1)
        Dim GraphicsPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim sng座標X複数(4) As Single
        Dim sng座標Y複数(4) As Single
        Dim sng距離 As Single

        ' Shape index order matches the items added to cbo図形種類 in frmLoad.
        Select Case cbo図形種類.SelectedIndex
            Case 0 '半円
                '円を書く
                sng座標X = 300
                sng座標Y = 60
                sng座標幅 = 60
                ' For the 60-pixel circle centred on (330, 90), a start of 270° with a 180°
                ' clockwise sweep fills the right half. Each later direction turns the half a
                ' further 90° counter-clockwise.
                Select Case cbo方向.SelectedIndex
                    Case 0
                        sng開始角度 = 270
                    Case 1
                        sng開始角度 = 180
                    Case 2
                        sng開始角度 = 90
                    Case Else
                        sng開始角度 = 0
                End Select
                myGraphics.FillPie(Brushes.Black, sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 180)
            Case 1 '1/4円
                sng座標X = 300
                sng座標Y = 60
                sng座標幅 = 60
                Select Case cbo方向.SelectedIndex
                    Case 0
                        sng開始角度 = 270
                    Case 1
                        sng開始角度 = 180
                    Case 2
                        sng開始角度 = 90
                    Case Else
                        sng開始角度 = 0
                End Select
                ' Same circle and start angles as the half circle, but with a 90° sweep, so the
                ' first quadrant clockwise from the start angle is filled.
                myGraphics.FillPie(Brushes.Black, sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 90)
            Case 2 '反1/4円
                sng座標幅 = 60
                ' The arc's circle has its centre at one corner of the square next to the
                ' reference point. Filling the arc together with the two lines from (330, 90)
                ' gives a quarter square with a concave, circular side. For direction 0 the circle
                ' centre is (360, 60).
                Select Case cbo方向.SelectedIndex
                    Case 0
                        sng座標X = mcon基準位置X
                        sng座標Y = mcon基準位置Y - sng座標幅
                        sng開始角度 = 90
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 60
                        sng座標X複数(1) = 360
                        sng座標Y複数(1) = 90
                    Case 1
                        sng座標X = mcon基準位置X - sng座標幅
                        sng座標Y = mcon基準位置Y - sng座標幅
                        sng開始角度 = 0
                        sng座標X複数(0) = 300
                        sng座標Y複数(0) = 90
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 60
                    Case 2
                        sng座標X = mcon基準位置X - sng座標幅
                        sng座標Y = mcon基準位置Y
                        sng開始角度 = 270
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 120
                        sng座標X複数(1) = 300
                        sng座標Y複数(1) = 90
                    Case Else
                        sng座標X = mcon基準位置X
                        sng座標Y = mcon基準位置Y
                        sng開始角度 = 180
                        sng座標X複数(0) = 360
                        sng座標Y複数(0) = 90
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 120
                End Select
                ' Two separate AddLine calls each start at the reference point. The path joins
                ' each new segment to the previous end point, which closes the outline.
                GraphicsPath.StartFigure()
                GraphicsPath.AddArc(sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 90)
                GraphicsPath.AddLine(mcon基準位置X, mcon基準位置Y, _
                    sng座標X複数(0), sng座標Y複数(0))
                GraphicsPath.AddLine(mcon基準位置X, mcon基準位置Y, _
                    sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
            ' Deep half circle: a 36-pixel circle sits outside the reference point, joined back to
            ' it by lines. sng距離 scales the fixed factors 7.777 and 2.899.
            Case 3 '深い溶接半円
                sng座標幅 = 36
                sng距離 = 6

                Select Case cbo方向.SelectedIndex
                    Case 0
                        ' Box (354, 72) with width 36 gives a centre of (372, 90). At 285° the arc
                        ' starts at about (376.66, 72.61), which equals 330 + 7.777 × 6 and 90 −
                        ' 2.899 × 6, so point (0) joins the arc start exactly.
                        sng座標X = 354
                        sng座標Y = 72
                        sng開始角度 = 285
                        sng座標X複数(0) = CSng((330) + 7.777 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 2.899 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 60
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = 120
                        sng座標X複数(3) = CSng((330) + 7.777 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 2.899 * sng距離)
                    Case 1
                        sng座標X = 312
                        sng座標Y = 30
                        sng開始角度 = 195
                        sng座標X複数(0) = CSng((330) - 2.899 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 7.777 * sng距離)
                        sng座標X複数(1) = 300
                        sng座標Y複数(1) = 90
                        sng座標X複数(2) = 360
                        sng座標Y複数(2) = 90
                        sng座標X複数(3) = CSng((330) + 2.899 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 7.777 * sng距離)
                    Case 2
                        sng座標X = 270
                        sng座標Y = 72
                        sng開始角度 = 105
                        sng座標X複数(0) = CSng((330) - 7.777 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 2.899 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 120
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = 60
                        sng座標X複数(3) = CSng((330) - 7.777 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 2.899 * sng距離)
                    Case Else
                        sng座標X = 312
                        sng座標Y = 114
                        sng開始角度 = CSng(15)
                        sng座標X複数(0) = CSng((330) + 2.899 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 7.777 * sng距離)
                        sng座標X複数(1) = 360
                        sng座標Y複数(1) = 90
                        sng座標X複数(2) = 300
                        sng座標Y複数(2) = 90
                        sng座標X複数(3) = CSng((330) - 2.899 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 7.777 * sng距離)
                End Select
                GraphicsPath.StartFigure()
                ' A 150° sweep from 285° ends at 75°, about (376.66, 107.39), which is point (3).
                ' CloseFigure then joins point (3) back to the arc start.
                GraphicsPath.AddArc(sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 150)
                GraphicsPath.AddLine(sng座標X複数(0), sng座標Y複数(0), sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.AddLine(sng座標X複数(1), sng座標Y複数(1), sng座標X複数(2), sng座標Y複数(2))
                GraphicsPath.AddLine(sng座標X複数(2), sng座標Y複数(2), sng座標X複数(3), sng座標Y複数(3))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
            ' Deep quarter circle uses the eight-way combo. Each case keeps one side of the deep
            ' half circle and replaces the other with a line along one crosshair arm of the
            ' reference point.
            Case 4 '深い溶接1/4円
                sng座標幅 = 36
                sng距離 = 6

                Select Case cbo方向2.SelectedIndex
                    Case 0
                        ' Direction 0 keeps the upper part. The arc runs 75° from 285° to 0° and
                        ' ends at (390, 90), then the outline goes via (376.66, 72.61) and (330,
                        ' 60) to the reference point and out to (390, 90).
                        sng座標X = 354
                        sng座標Y = 72
                        sng開始角度 = 285
                        sng座標X複数(0) = CSng((330) + 7.777 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 2.899 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 60
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = 390
                        sng座標Y複数(3) = mcon基準位置Y
                    Case 1
                        sng座標X = 354
                        sng座標Y = 72
                        sng開始角度 = 0
                        sng座標X複数(0) = 390
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = 120
                        sng座標X複数(3) = CSng((330) + 7.777 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 2.899 * sng距離)
                    Case 2
                        sng座標X = 312
                        sng座標Y = 30
                        sng開始角度 = 270
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 30
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = 360
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = CSng((330) + 2.899 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 7.777 * sng距離)
                    Case 3
                        sng座標X = 312
                        sng座標Y = 30
                        sng開始角度 = 195
                        sng座標X複数(0) = CSng((330) - 2.899 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 7.777 * sng距離)
                        sng座標X複数(1) = 300
                        sng座標Y複数(1) = 90
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = mcon基準位置X
                        sng座標Y複数(3) = 30
                    Case 4
                        sng座標X = 270
                        sng座標Y = 72
                        sng開始角度 = 180
                        sng座標X複数(0) = 270
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = 60
                        sng座標X複数(3) = CSng((330) - 7.777 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 2.899 * sng距離)
                    Case 5
                        sng座標X = 270
                        sng座標Y = 72
                        sng開始角度 = 105
                        sng座標X複数(0) = CSng((330) - 7.777 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 2.899 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 120
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = 270
                        sng座標Y複数(3) = mcon基準位置Y
                    Case 6
                        sng座標X = 312
                        sng座標Y = 114
                        sng開始角度 = CSng(15)
                        sng座標X複数(0) = CSng((330) + 2.899 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 7.777 * sng距離)
                        sng座標X複数(1) = 360
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = mcon基準位置X
                        sng座標Y複数(3) = 150
                    Case Else
                        sng座標X = 312
                        sng座標Y = 114
                        sng開始角度 = mcon基準位置Y
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 150
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = 300
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = CSng((330) - 2.899 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 7.777 * sng距離)
                End Select
                GraphicsPath.StartFigure()
                ' Sweep is 75°, half of the deep half circle's 150°. The start angle chosen above
                ' picks which half.
                GraphicsPath.AddArc(sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 75)
                GraphicsPath.AddLine(sng座標X複数(0), sng座標Y複数(0), sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.AddLine(sng座標X複数(1), sng座標Y複数(1), sng座標X複数(2), sng座標Y複数(2))
                GraphicsPath.AddLine(sng座標X複数(2), sng座標Y複数(2), sng座標X複数(3), sng座標Y複数(3))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
            ' Same layout as shape 3 but with a 120° arc and factors 8.5, 2.598 and 7.505. With
            ' sng距離 = 6 the side points sit at y = 90 ± 45.03.
            Case 5 '深い反半円
                sng座標幅 = 36
                sng距離 = 6

                ' Only four directions are handled, matching the four-item cbo方向 list this shape
                ' uses.
                Select Case cbo方向.SelectedIndex
                    Case 0
                        sng座標X = 354
                        sng座標Y = 72
                        sng開始角度 = 300
                        sng座標X複数(0) = CSng((330) + 8.5 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 2.598 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = CSng(90 - 7.505 * sng距離)
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = CSng(90 + 7.505 * sng距離)
                        sng座標X複数(3) = CSng((330) + 8.5 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 2.598 * sng距離)
                    Case 1
                        sng座標X = 312
                        sng座標Y = 30
                        sng開始角度 = 210
                        sng座標X複数(0) = CSng((330) - 2.598 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 8.5 * sng距離)
                        sng座標X複数(1) = CSng((330) - 7.505 * sng距離)
                        sng座標Y複数(1) = 90
                        sng座標X複数(2) = CSng((330) + 7.505 * sng距離)
                        sng座標Y複数(2) = 90
                        sng座標X複数(3) = CSng((330) + 2.598 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 8.5 * sng距離)
                    Case 2
                        sng座標X = 270
                        sng座標Y = 72
                        sng開始角度 = 120
                        sng座標X複数(0) = CSng((330) - 8.5 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 2.598 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = CSng(90 + 7.505 * sng距離)
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = CSng(90 - 7.505 * sng距離)
                        sng座標X複数(3) = CSng((330) - 8.5 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 2.598 * sng距離)
                    Case 3
                        sng座標X = 312
                        sng座標Y = 114
                        sng開始角度 = 30
                        sng座標X複数(0) = CSng((330) + 2.598 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 8.5 * sng距離)
                        sng座標X複数(1) = CSng((330) + 7.505 * sng距離)
                        sng座標Y複数(1) = 90
                        sng座標X複数(2) = CSng((330) - 7.505 * sng距離)
                        sng座標Y複数(2) = 90
                        sng座標X複数(3) = CSng((330) - 2.598 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 8.5 * sng距離)
                End Select
                GraphicsPath.StartFigure()
                ' From 300° a 120° sweep ends at 60°. On the circle centred at (372, 90) with
                ' radius 18 the start is (381, 74.41), which equals 330 + 8.5 × 6 and 90 − 2.598 ×
                ' 6.
                GraphicsPath.AddArc(sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 120)
                GraphicsPath.AddLine(sng座標X複数(0), sng座標Y複数(0), sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.AddLine(sng座標X複数(1), sng座標Y複数(1), sng座標X複数(2), sng座標Y複数(2))
                GraphicsPath.AddLine(sng座標X複数(2), sng座標Y複数(2), sng座標X複数(3), sng座標Y複数(3))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
            ' Eight-way version of shape 5, split along the crosshair in the same way shape 4
            ' splits shape 3.
            Case 6 '深い反1/4円
                '円を書く
                sng座標幅 = 36
                sng距離 = 6

                ' Index order follows the cbo方向2 labels: right(up), right(down), up(right),
                ' up(left), left(up), left(down), down(right), down(left).
                Select Case cbo方向2.SelectedIndex
                    Case 0
                        sng座標X = 354
                        sng座標Y = 72
                        sng開始角度 = 300
                        sng座標X複数(0) = CSng((330) + 8.5 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 2.598 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = CSng(90 - 7.505 * sng距離)
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = 390
                        sng座標Y複数(3) = mcon基準位置Y
                    Case 1
                        sng座標X = 354
                        sng座標Y = 72
                        sng開始角度 = 0
                        sng座標X複数(0) = 390
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = CSng(90 + 7.505 * sng距離)
                        sng座標X複数(3) = CSng((330) + 8.5 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 2.598 * sng距離)
                    Case 2
                        sng座標X = 312
                        sng座標Y = 30
                        sng開始角度 = 270
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 30
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = CSng((330) + 7.505 * sng距離)
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = CSng((330) + 2.598 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 8.5 * sng距離)
                    Case 3
                        sng座標X = 312
                        sng座標Y = 30
                        sng開始角度 = 210
                        sng座標X複数(0) = CSng((330) - 2.598 * sng距離)
                        sng座標Y複数(0) = CSng(90 - 8.5 * sng距離)
                        sng座標X複数(1) = CSng((330) - 7.505 * sng距離)
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = mcon基準位置X
                        sng座標Y複数(3) = 30
                    Case 4
                        sng座標X = 270
                        sng座標Y = 72
                        sng開始角度 = 180
                        sng座標X複数(0) = 270
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = CSng(90 - 7.505 * sng距離)
                        sng座標X複数(3) = CSng((330) - 8.5 * sng距離)
                        sng座標Y複数(3) = CSng(90 - 2.598 * sng距離)
                    Case 5
                        sng座標X = 270
                        sng座標Y = 72
                        sng開始角度 = 120
                        sng座標X複数(0) = CSng((330) - 8.5 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 2.598 * sng距離)
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = CSng(90 + 7.505 * sng距離)
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = 270
                        sng座標Y複数(3) = mcon基準位置Y
                    Case 6
                        sng座標X = 312
                        sng座標Y = 114
                        sng開始角度 = 30
                        sng座標X複数(0) = CSng((330) + 2.598 * sng距離)
                        sng座標Y複数(0) = CSng(90 + 8.5 * sng距離)
                        sng座標X複数(1) = CSng((330) + 7.505 * sng距離)
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = mcon基準位置X
                        sng座標Y複数(3) = 150
                    Case Else
                        sng座標X = 312
                        sng座標Y = 114
                        sng開始角度 = mcon基準位置Y
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 150
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = CSng((330) - 7.505 * sng距離)
                        sng座標Y複数(2) = mcon基準位置Y
                        sng座標X複数(3) = CSng((330) - 2.598 * sng距離)
                        sng座標Y複数(3) = CSng(90 + 8.5 * sng距離)
                End Select
                GraphicsPath.StartFigure()
                ' A 60° sweep, half of shape 5's 120°.
                GraphicsPath.AddArc(sng座標X, sng座標Y, sng座標幅, sng座標幅, sng開始角度, 60)
                GraphicsPath.AddLine(sng座標X複数(0), sng座標Y複数(0), _
                    sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.AddLine(sng座標X複数(1), sng座標Y複数(1), _
                    sng座標X複数(2), sng座標Y複数(2))
                GraphicsPath.AddLine(sng座標X複数(2), sng座標Y複数(2), _
                    sng座標X複数(3), sng座標Y複数(3))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
            ' Triangle with its base on the 60-pixel vertical or horizontal line through the
            ' reference point and its apex 30 pixels out. For direction 0 the points are (330,
            ' 120), (360, 90) and (330, 60), pointing right.
            Case 7 '半角
                Select Case cbo方向.SelectedIndex
                    Case 0
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 120
                        sng座標X複数(1) = 360
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = 60
                    Case 1
                        sng座標X複数(0) = 360
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 60
                        sng座標X複数(2) = 300
                        sng座標Y複数(2) = mcon基準位置Y
                    Case 2
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 60
                        sng座標X複数(1) = 300
                        sng座標Y複数(1) = mcon基準位置Y
                        sng座標X複数(2) = mcon基準位置X
                        sng座標Y複数(2) = 120
                    Case Else
                        sng座標X複数(0) = 300
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 120
                        sng座標X複数(2) = 360
                        sng座標Y複数(2) = mcon基準位置Y
                End Select

                ' The third segment returns to point (0); CloseFigure finishes the fill region.
                GraphicsPath.StartFigure()
                GraphicsPath.AddLine(sng座標X複数(0), sng座標Y複数(0), _
                    sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.AddLine(sng座標X複数(1), sng座標Y複数(1), _
                    sng座標X複数(2), sng座標Y複数(2))
                GraphicsPath.AddLine(sng座標X複数(2), sng座標Y複数(2), _
                    sng座標X複数(0), sng座標Y複数(0))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
            ' Right triangle with its right angle at the reference point. For direction 0 it uses
            ' (360, 90) and (330, 60), filling the upper-right corner.
            Case 8 '1/2角
                Select Case cbo方向.SelectedIndex
                    Case 0
                        sng座標X複数(0) = 360
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 60
                    Case 1
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 60
                        sng座標X複数(1) = 300
                        sng座標Y複数(1) = mcon基準位置Y
                    Case 2
                        sng座標X複数(0) = 300
                        sng座標Y複数(0) = mcon基準位置Y
                        sng座標X複数(1) = mcon基準位置X
                        sng座標Y複数(1) = 120
                    Case Else
                        sng座標X複数(0) = mcon基準位置X
                        sng座標Y複数(0) = 120
                        sng座標X複数(1) = 360
                        sng座標Y複数(1) = mcon基準位置Y
                End Select
                ' The reference point is the middle vertex here, so it is passed straight from the
                ' constants instead of through the arrays.
                GraphicsPath.StartFigure()
                GraphicsPath.AddLine(sng座標X複数(0), sng座標Y複数(0), _
                    sng座標X複数(1), sng座標Y複数(1))
                GraphicsPath.AddLine(sng座標X複数(1), sng座標Y複数(1), _
                    mcon基準位置X, mcon基準位置Y)
                GraphicsPath.AddLine(mcon基準位置X, mcon基準位置Y, _
                    sng座標X複数(0), sng座標Y複数(0))
                GraphicsPath.CloseFigure()
                e.Graphics.FillPath(Brushes.Black, GraphicsPath)
        End Select

        '基準点
        sng座標Y複数(0) = 23
        ' Crosshair through (330, 90): a vertical line from y 23 to 157 and a horizontal line from
        ' x 263 to 397. The arrays are reused as scratch space after the shape is filled.
        sng座標Y複数(1) = 157
        myGraphics.DrawLine(myPen, mcon基準位置X, _
            sng座標Y複数(0), mcon基準位置X, _
            sng座標Y複数(1))
        sng座標X複数(0) = 263
        sng座標X複数(1) = 397
        myGraphics.DrawLine(myPen, sng座標X複数(0), mcon基準位置Y, _
            sng座標X複数(1), mcon基準位置Y)

        ' Same eight-to-four folding as 状態変更, so the leader line always ends on the corner of
        ' btn基準点1 placed there.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 2, 3, 5, 7, 8
                byt方向 = CByte(cbo方向.SelectedIndex)
            Case Else
                '深い溶接1/4、半菱形
                Select Case cbo方向2.SelectedIndex
                    Case 0, 2 '右(上),上(右)
                        byt方向 = 0
                    Case 1, 6 '右(下),下(左)
                        byt方向 = 3
                    Case 3, 4 '上(左),左(上)
                        byt方向 = 1
                    Case Else '左(下),下(右)
                        byt方向 = 2
                End Select
        End Select
        ' Each line starts 7 pixels from the reference point on both axes and ends on the button
        ' corner: (290, 115), (370, 115), (370, 65) or (290, 65).
        Select Case byt方向
            Case 0 '右下基準点
                sng座標X複数(0) = 323
                sng座標Y複数(0) = 97
                sng座標X複数(1) = 290
                sng座標Y複数(1) = 115
            Case 1 '右上基準点
                sng座標X複数(0) = 337
                sng座標Y複数(0) = 97
                sng座標X複数(1) = 370
                sng座標Y複数(1) = 115
            Case 2 '左上基準点
                sng座標X複数(0) = 337
                sng座標Y複数(0) = 83
                sng座標X複数(1) = 370
                sng座標Y複数(1) = 65
            Case Else '左下基準点
                sng座標X複数(0) = 323
                sng座標Y複数(0) = 83
                sng座標X複数(1) = 290
                sng座標Y複数(1) = 65
        End Select
        ' Drawn after the shape so it stays visible on top of the black fill.
        myGraphics.DrawLine(myPen, sng座標X複数(0), sng座標Y複数(0), _
                       sng座標X複数(1), sng座標Y複数(1))             '説明線

        myPen.Dispose()
        GraphicsPath.Dispose()
        myGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then loads the defaults row into the controls. Nothing is written
    ''' until the settings are saved by 戻る or 作図.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        '初期値の設定
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") Then
            Exit Sub
        End If

        データ読込(True)
        状態変更()
        方向項目変更()
        ' A repaint is requested here because データ読込 muted the change events that would otherwise
        ' trigger it.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Saves the settings first so the stored row matches what is sent, then passes the shape,
    ''' direction index and size to the output routine.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        'データの出力

        Dim lngCAD As Long

        データ書込()
        基準点書込()
        ' A return value of 0 ends the click without output; the settings have already been saved.
        lngCAD = 命令準備()
        If lngCAD = 0 Then
            Exit Sub
        End If
        ' Shapes 4 and 6 pass the eight-way index (0–7) from cbo方向2; every other shape passes the
        ' four-way index (0–3) from cbo方向.
        If cbo図形種類.SelectedIndex = 4 Or cbo図形種類.SelectedIndex = 6 Then
            '深い地回りではない場合
            溶接出力(lngCAD, gsng基準点1X, gsng基準点1Y, CByte(cbo図形種類.SelectedIndex), CByte(cbo方向2.SelectedIndex), msngサイズ)
        Else
            '深い地回りの場合
            溶接出力(lngCAD, gsng基準点1X, gsng基準点1Y, CByte(cbo図形種類.SelectedIndex), CByte(cbo方向.SelectedIndex), msngサイズ)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user set reference point 1 through the shared routine 基準点指定, which receives this
    ''' form and the point number.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        '基準点の変更
        Dim byte基準点番号 As Byte
        ' Disabling the form keeps the user from changing settings or clicking again while 基準点指定
        ' runs.
        Me.Enabled = False
        byte基準点番号 = 1

        基準点指定(Me, byte基準点番号)

        ' Re-enabled only after 基準点指定 returns; an exception inside it would leave the form
        ' disabled.
        Me.Enabled = True
    End Sub
End Class
