' Edits one figure's precision-table settings, held in the TM_精度表 table and keyed by 図形番号. On
' load, データ読込 copies the row into the msng fields and the controls with change events muted. Then
' 状態変更 enables, hides and lays out the controls from the check boxes and radio buttons. Typed
' numbers reach the msng fields only through テキスト更新, which clamps them, on Validating or on the
' Enter key. データ書込 later writes those fields and the control states back to the same row; leaving
' the form and drawing both save first, so the row is current before 基準点書込 and the output routines
' run.
Imports System.Data.OleDb
Public Class frm精度表
    ''' <summary>
    ''' Shared by the reads and the writes; its connection string is set in frmLoad, and the data
    ''' adapters open and close it around each Fill and Update.
    ''' </summary>
    Dim Connection As New OleDbConnection   'コネクション生成
    ''' <summary>
    ''' True while controls are being filled from the database, so the CheckedChanged handler in 変更
    ''' skips 状態変更; it starts True so nothing reacts before the first load completes.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True  'フラグ

    ''' <summary>
    ''' Set by any watched text box's TextChanged and cleared by テキスト更新 after it commits, so a
    ''' Validating or Enter without a fresh edit leaves the stored value and text untouched.
    ''' </summary>
    Dim mbln編集中 As Boolean = False

    ''' <summary>
    ''' Name of the text box that last took a mouse click; it lets テキスト_MouseDown select all text
    ''' only on the first click into a box.
    ''' </summary>
    Dim mstrTarget As String

    ''' <summary>
    ''' Committed numeric values behind the text boxes; データ書込 saves these fields, not the box text,
    ''' so an edit counts only after テキスト更新 has copied it here.
    ''' </summary>
    Dim msng文字サイズ As Single
    Dim msng文字オフセット As Single
    Dim msng縮尺 As Single

    Dim msng真円度 As Single
    Dim msng保証真円度 As Single
    Dim msng円筒度 As Single
    Dim msng保証円筒度 As Single
    Dim msng静止時 As Single
    Dim msng保証静止時 As Single
    Dim msng回転時1 As Single
    Dim msng回転時2 As Single

    Dim msng静バランス As Single
    Dim msng動バランス1 As Single
    Dim msng動バランス2 As Single

    ''' <summary>
    ''' Derives each control's Enabled state from its section's 使用 check box, and for the
    ''' guaranteed-value controls also requires chk目標値と保証値; it runs after loading and after any
    ''' watched check box or radio button changes.
    ''' </summary>
    Private Sub 状態変更()
        Dim 使用 As Boolean

        If chk目標値と保証値.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        lbl項目タイトル.Enabled = 使用
        lbl項目タイトル2.Enabled = 使用


        If chk真円度使用.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        txt真円度.Enabled = 使用
        cbo真円度単位.Enabled = 使用
        lbl真円度単位.Enabled = 使用

        If chk目標値と保証値.Checked = True And chk真円度使用.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        txt保証真円度.Enabled = 使用
        cbo保証真円度単位.Enabled = 使用
        lbl保証真円度単位.Enabled = 使用

        If chk円筒度使用.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        txt円筒度.Enabled = 使用
        cbo円筒度単位.Enabled = 使用
        lbl円筒度単位.Enabled = 使用

        If chk目標値と保証値.Checked = True And chk円筒度使用.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        txt保証円筒度.Enabled = 使用
        cbo保証円筒度単位.Enabled = 使用
        lbl保証円筒度単位.Enabled = 使用

        Dim パラメータ色 As Color

        If chk静止時使用.Checked = True Then
            使用 = True
            パラメータ色 = Color.Black
        Else
            使用 = False
            パラメータ色 = Color.DarkGray
        End If

        txt静止時.Enabled = 使用
        cbo静止時単位.Enabled = 使用
        lbl静止時単位.Enabled = 使用


        If chk目標値と保証値.Checked = True And chk静止時使用.Checked = True Then
            使用 = True
            パラメータ色 = Color.Black
        Else
            使用 = False
            パラメータ色 = Color.DarkGray
        End If

        txt保証静止時.Enabled = 使用
        cbo保証静止時単位.Enabled = 使用
        lbl保証静止時単位.Enabled = 使用
        ' The rotating section has no guaranteed value, so only its own check box matters; both
        ' its text boxes share the one unit combo.
        If chk回転時使用.Checked = True Then
            使用 = True
            パラメータ色 = Color.Black
        Else
            使用 = False
            パラメータ色 = Color.DarkGray
        End If

        txt回転時1.Enabled = 使用
        cbo回転時単位.Enabled = 使用
        lbl回転時単位1.Enabled = 使用

        txt回転時2.Enabled = 使用
        lbl回転時単位2.Enabled = 使用


        If chk静バランス使用.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        txt静バランス.Enabled = 使用
        lbl静バランス単位.Enabled = 使用

        If chk動バランス使用.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        grp入力種類.Enabled = 使用
        lbl動バランス単位1.Enabled = 使用
        txt動バランス2.Enabled = 使用
        lbl動バランス単位2.Enabled = 使用


        ' Dynamic balance is entered either as a grade from cbo等級 (option 1) or as a value with a
        ' unit (option 2); the two inputs sit at the same spot and only one is visible. The label
        ' after them moves to 4 pixels past whichever is shown, e.g. cbo等級 at Left 100 and Width
        ' 60 puts it at 164, and the second box and label then chain to its right.
        If rdo入力種類_1.Checked = True Then
            lbl動バランス単位1.Left = cbo等級.Left + cbo等級.Width + 4

            lbl動バランス単位2.Text = "rpm"
            使用 = True
        Else
            lbl動バランス単位1.Left = cbo動バランス単位.Left + cbo動バランス単位.Width + 4
            lbl動バランス単位2.Text = "rpm以下"
            使用 = False
        End If
        txt動バランス2.Left = lbl動バランス単位1.Left + lbl動バランス単位1.Width + 4
        lbl動バランス単位2.Left = txt動バランス2.Left + txt動バランス2.Width + 4
        cbo等級.Visible = 使用
        ' Hidden with the grade option, shown with the value option.
        txt動バランス1.Visible = IIf(使用, False, True)
        cbo動バランス単位.Visible = IIf(使用, False, True)

        ' Visibility above depends only on the radio buttons, while Enabled here also needs
        ' chk動バランス使用.
        If chk動バランス使用.Checked = True And rdo入力種類_1.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        cbo等級.Enabled = 使用

        If chk動バランス使用.Checked = True And rdo入力種類_2.Checked = True Then
            使用 = True
        Else
            使用 = False
        End If

        txt動バランス1.Enabled = 使用
        cbo動バランス単位.Enabled = 使用

    End Sub

    ''' <summary>
    ''' Fills the fixed combo lists before データ読込, because loading sets SelectedIndex from stored
    ''' integers and an index past the end of a list would throw; for example a stored 等級 of 0 means
    ''' "G0.4" and 1 means "G1", following the order added here.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'ヘルプファイル指定
        Dim myHelp As New HelpProvider

        ' F1 on the form opens kurara.chm from the program folder at the topic id set below.
        myHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"

        'ヘルプナビゲータにTopicIdをセット
        myHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        myHelp.SetHelpKeyword(Me, "101050")

        ' List order matters: the row stores positions, not text.
        With cbo基準点1.Items
            .Add("左上")
            .Add("上中心")
            .Add("右上")
            .Add("左中央")
            .Add("中央")
            .Add("右中央")
            .Add("左下")
            .Add("下中心")
            .Add("右下")
        End With

        With cbo真円度単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo保証真円度単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo円筒度単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo保証円筒度単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo静止時単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo保証静止時単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo回転時単位.Items
            .Add("μm")
            .Add("mm")
        End With

        With cbo動バランス単位.Items
            .Add("g")
            .Add("μm")
            .Add("mm")
        End With

        With cbo等級.Items
            .Add("G0.4")
            .Add("G1")
            .Add("G2.5")
            .Add("G6.3")
            .Add("G16")
            .Add("G40")
            .Add("G100")
            .Add("G250")
            .Add("G630")
            .Add("G1600")
            .Add("G4000")
        End With

        ' Places the grade combo on the same row as the unit combo so the two swap in place in
        ' 状態変更.
        cbo等級.Top = cbo動バランス単位.Top


        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""

        ' The figure number shown here is also the key for every query on this form.
        lbl番号_h.Text = gstu選択データ.lng図形番号
        lbl図形名_h.Text = gstu選択データ.str図形名

        データ読込(False)

        状態変更()
        ' Filling the text boxes during the load raised TextChanged and set this flag, so it is
        ' cleared to avoid treating loaded values as edits.
        mbln編集中 = False

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads one TM_精度表 row into the msng fields and the controls; with bln初期化 True it reads the
    ''' row whose 図形番号 is 0, giving template values that replace the current figure's row only when
    ''' データ書込 runs later.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim DS As New DataSet
        Dim DA As New OleDbDataAdapter
        Dim TBL As New DataView
        Dim ROW As DataRowView

        ' Mutes 変更 while check boxes and radio buttons are set one by one; the caller runs 状態変更
        ' once afterward.
        mblnイベント停止 = True
        Try

            Dim strSQL As String
            If bln初期化 = True Then
                strSQL = "SELECT * FROM TM_精度表 WHERE 図形番号 = 0"
            Else
                strSQL = "SELECT * FROM TM_精度表 WHERE 図形番号 = " & gstu選択データ.lng図形番号
            End If

            DA = New OleDbDataAdapter(strSQL, Connection)
            DA.Fill(DS, "TM_精度表")
            TBL.Table = DS.Tables("TM_精度表")

            ' Takes the first matching row; if none exists, Item(0) throws and the Catch below
            ' ends the program.
            ROW = TBL.Item(0)

            ' Each column value is converted implicitly to Single, so a null column throws here.
            msng文字サイズ = ROW("文字サイズ")
            msng文字オフセット = ROW("文字オフセット")
            msng縮尺 = ROW("縮尺")

            msng真円度 = ROW("真円度")
            msng保証真円度 = ROW("保証真円度")
            msng円筒度 = ROW("円筒度")
            msng保証円筒度 = ROW("保証円筒度")
            msng静止時 = ROW("静止時")
            msng保証静止時 = ROW("保証静止時")
            msng回転時1 = ROW("回転時1")
            msng回転時2 = ROW("回転時2")
            msng静バランス = ROW("静バランス")
            msng動バランス1 = ROW("動バランス1")
            msng動バランス2 = ROW("動バランス2")

            ' Combo positions and check states come straight from the row; an index outside a list
            ' raises an exception.
            cbo基準点1.SelectedIndex = ROW("基準点1")

            ' "0.####" keeps up to four decimals and drops trailing zeros, e.g. 2.25 shows as
            ' "2.25" and 3 as "3".
            txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
            txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
            txt縮尺.Text = msng縮尺.ToString("0.####")

            chk目標値と保証値.Checked = ROW("目標値と保証値")

            chk真円度使用.Checked = ROW("真円度使用")
            txt真円度.Text = msng真円度.ToString("0.####")
            cbo真円度単位.SelectedIndex = ROW("真円度単位")

            txt保証真円度.Text = msng保証真円度.ToString("0.####")
            cbo保証真円度単位.SelectedIndex = ROW("保証真円度単位")

            chk円筒度使用.Checked = ROW("円筒度使用")
            txt円筒度.Text = msng円筒度.ToString("0.####")
            cbo円筒度単位.SelectedIndex = ROW("円筒度単位")

            txt保証円筒度.Text = msng保証円筒度.ToString("0.####")
            cbo保証円筒度単位.SelectedIndex = ROW("保証円筒度単位")

            chk静止時使用.Checked = ROW("静止時使用")
            txt静止時.Text = msng静止時.ToString("0.####")
            cbo静止時単位.SelectedIndex = ROW("静止時単位")

            txt保証静止時.Text = msng保証静止時.ToString("0.####")
            cbo保証静止時単位.SelectedIndex = ROW("保証静止時単位")

            chk回転時使用.Checked = ROW("回転時使用")
            txt回転時1.Text = msng回転時1.ToString("0.####")
            cbo回転時単位.SelectedIndex = ROW("回転時単位")

            txt回転時2.Text = msng回転時2.ToString("0.####")

            chk静バランス使用.Checked = ROW("静バランス使用")
            txt静バランス.Text = msng静バランス.ToString("0.####")

            chk動バランス使用.Checked = ROW("動バランス使用")
            ' 入力種類 True selects the grade option; False selects the value-and-unit option.
            If ROW("入力種類") = True Then
                rdo入力種類_1.Checked = True
            Else
                rdo入力種類_2.Checked = True
            End If

            txt動バランス1.Text = msng動バランス1.ToString("0.####")
            cbo動バランス単位.SelectedIndex = ROW("動バランス単位")

            cbo等級.SelectedIndex = ROW("等級")
            txt動バランス2.Text = msng動バランス2.ToString("0.####")

        Catch oExcept As Exception
            'エラーが発生した時の処理
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End '強制終了
        End Try

        ' Reached only on success; on failure End has already stopped the whole process.
        mblnイベント停止 = False '変更によるイベント処理を動作する　フラグ
    End Sub

    ''' <summary>
    ''' Re-reads the current figure's row, overwrites every column from the msng fields and the
    ''' controls, and saves it; as with データ読込, a missing row or any database error shows the message
    ''' and ends the program.
    ''' </summary>
    Private Sub データ書込()
        Dim DS As New DataSet
        Dim DA As New OleDbDataAdapter
        Dim TBL As New DataView
        Dim ROW As DataRowView
        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder
        Try
            DA = New OleDbDataAdapter("SELECT * FROM TM_精度表 WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)

            DA.Fill(DS, "TM_精度表")

            TBL.Table = DS.Tables("TM_精度表")

            ROW = TBL.Item(0)
            ' Combo boxes are saved as their positions, check boxes as booleans.
            ROW("基準点1") = cbo基準点1.SelectedIndex
            ROW("文字サイズ") = msng文字サイズ
            ROW("文字オフセット") = msng文字オフセット
            ROW("縮尺") = msng縮尺
            ROW("目標値と保証値") = chk目標値と保証値.Checked
            ROW("真円度使用") = chk真円度使用.Checked
            ROW("真円度") = msng真円度
            ROW("真円度単位") = cbo真円度単位.SelectedIndex

            ROW("保証真円度") = msng保証真円度
            ROW("保証真円度単位") = cbo保証真円度単位.SelectedIndex
            ROW("円筒度使用") = chk円筒度使用.Checked
            ROW("円筒度") = msng円筒度
            ROW("円筒度単位") = cbo円筒度単位.SelectedIndex

            ROW("保証円筒度") = msng保証円筒度
            ROW("保証円筒度単位") = cbo保証円筒度単位.SelectedIndex
            ROW("静止時使用") = chk静止時使用.Checked
            ROW("静止時") = msng静止時
            ROW("静止時単位") = cbo静止時単位.SelectedIndex

            ROW("保証静止時") = msng保証静止時
            ROW("保証静止時単位") = cbo保証静止時単位.SelectedIndex
            ROW("回転時使用") = chk回転時使用.Checked
            ROW("回転時1") = msng回転時1
            ROW("回転時単位") = cbo回転時単位.SelectedIndex
            ROW("回転時2") = msng回転時2

            ROW("静バランス使用") = chk静バランス使用.Checked
            ROW("静バランス") = msng静バランス
            ROW("動バランス使用") = chk動バランス使用.Checked
            ' Saved as True for the grade option, matching how データ読込 reads it back.
            ROW("入力種類") = rdo入力種類_1.Checked

            ROW("動バランス1") = msng動バランス1
            ROW("動バランス単位") = cbo動バランス単位.SelectedIndex
            ROW("等級") = cbo等級.SelectedIndex
            ROW("動バランス2") = msng動バランス2
            ' Ends the pending edit so the row is marked modified before Update.
            ROW.EndEdit()
            ' Binding the builder to the adapter lets Update generate the UPDATE command from the
            ' SELECT; the builder needs the table to expose a primary key or unique column.
            cb.DataAdapter() = DA
            DA.Update(DS, "TM_精度表")
        Catch oExcept As Exception
            'エラーが発生した時の処理
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End '強制終了
        End Try
    End Sub

    ''' <summary>
    ''' Handles only Enter (code 13). In a text box the first Enter commits the value and selects
    ''' all text, and a second Enter on the fully selected text moves on through タブ管理; other
    ''' controls move on at once.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt静止時.KeyPress, txt真円度.KeyPress, txt円筒度.KeyPress, txt静バランス.KeyPress, txt回転時1.KeyPress, txt動バランス1.KeyPress, txt保証静止時.KeyPress, txt保証真円度.KeyPress, txt保証円筒度.KeyPress, txt回転時2.KeyPress, txt文字サイズ.KeyPress, txt文字オフセット.KeyPress, txt縮尺.KeyPress, txt動バランス2.KeyPress, cbo基準点1.KeyPress, cbo真円度単位.KeyPress, cbo円筒度単位.KeyPress, cbo静止時単位.KeyPress, cbo回転時単位.KeyPress, cbo動バランス単位.KeyPress, cbo保証真円度単位.KeyPress, cbo保証円筒度単位.KeyPress, cbo保証静止時単位.KeyPress, rdo入力種類_1.KeyPress, rdo入力種類_2.KeyPress, chk動バランス使用.KeyPress, chk静止時使用.KeyPress, chk静バランス使用.KeyPress, chk回転時使用.KeyPress, chk円筒度使用.KeyPress, chk真円度使用.KeyPress, chk目標値と保証値.KeyPress, cbo等級.KeyPress
        Dim intkey As Short = CShort(Asc(e.KeyChar)) '入力されたキーコードを保存

        If intkey = 13 Then
            If TypeOf sender Is TextBox Then
                Dim oControl As TextBox = sender
                テキスト更新(sender)

                ' A selection as long as the text means it was already selected, so this is the
                ' second Enter; for an empty box both lengths are 0, so one Enter moves on.
                If oControl.SelectionLength <> Len(oControl.Text) Then
                    oControl.SelectionStart = 0
                    oControl.SelectionLength = Len(oControl.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If

            ' Swallows the Enter so the control does not act on it.
            e.Handled = True '呼び出し元のコントロールで文字キー入力を全て無視する
        End If
    End Sub
    ''' <summary>
    ''' Selects all text on focus entry so typing replaces the value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Enter, txt文字オフセット.Enter, txt縮尺.Enter, txt真円度.Enter, txt円筒度.Enter, txt静止時.Enter, txt回転時1.Enter, txt静バランス.Enter, txt動バランス1.Enter, txt保証真円度.Enter, txt保証円筒度.Enter, txt保証静止時.Enter, txt回転時2.Enter, txt動バランス2.Enter
        Dim Txt As TextBox

        Txt = sender
        Txt.SelectAll()
    End Sub
    ''' <summary>
    ''' Selects all on the first click into a box; further clicks in the same box, while mstrTarget
    ''' still names it, place the caret normally.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt文字サイズ.MouseDown, txt文字オフセット.MouseDown, txt縮尺.MouseDown, txt真円度.MouseDown, txt円筒度.MouseDown, txt静止時.MouseDown, txt回転時1.MouseDown, txt静バランス.MouseDown, txt動バランス1.MouseDown, txt保証真円度.MouseDown, txt保証円筒度.MouseDown, txt保証静止時.MouseDown, txt回転時2.MouseDown, txt動バランス2.MouseDown
        Dim txt As TextBox

            txt = sender
            If mstrTarget = txt.Name Then
            Else
                mstrTarget = txt.Name
                txt.SelectAll()
            End If
    End Sub
    ''' <summary>
    ''' Clears mstrTarget so the next click after coming back selects all again.
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.Leave, txt文字オフセット.Leave, txt縮尺.Leave, txt真円度.Leave, txt円筒度.Leave, txt静止時.Leave, txt回転時1.Leave, txt静バランス.Leave, txt動バランス1.Leave, txt保証真円度.Leave, txt保証円筒度.Leave, txt保証静止時.Leave, txt回転時2.Leave, txt動バランス2.Leave
        Dim txt As TextBox

            txt = sender
            If mstrTarget = txt.Name Then
                mstrTarget = ""
            End If
    End Sub
    ''' <summary>
    ''' Marks a pending edit for テキスト更新; loading and reformatting also raise this event.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt文字サイズ.TextChanged, txt文字オフセット.TextChanged, txt縮尺.TextChanged, txt真円度.TextChanged, txt円筒度.TextChanged, txt静止時.TextChanged, txt回転時1.TextChanged, txt静バランス.TextChanged, txt動バランス1.TextChanged, txt保証真円度.TextChanged, txt保証円筒度.TextChanged, txt保証静止時.TextChanged, txt回転時2.TextChanged, txt動バランス2.TextChanged
        mbln編集中 = True
    End Sub
    ''' <summary>
    ''' Commits the text when focus leaves, which under default validation settings also happens
    ''' before a button's Click.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字サイズ.Validating, txt文字オフセット.Validating, txt縮尺.Validating, txt真円度.Validating, txt円筒度.Validating, txt静止時.Validating, txt回転時1.Validating, txt静バランス.Validating, txt動バランス1.Validating, txt保証真円度.Validating, txt保証円筒度.Validating, txt保証静止時.Validating, txt回転時2.Validating, txt動バランス2.Validating
        テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Parses, clamps and stores the text of one watched box into its msng field, then rewrites the
    ''' box in "0.####" form; it does nothing unless mbln編集中 is set. Non-numeric text keeps the
    ''' previous field value and puts it back into the box.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txt As TextBox
        Dim dbl As Double
        Dim sng As Single

        txt = sender
        If mbln編集中 = True Then
                Select Case txt.Name
                    Case "txt文字オフセット"
                        If IsNumeric(txt.Text) Then
                            ' Character offset range is 0.001 to 9999.999, e.g. "0" becomes 0.001
                            ' and "12.5" stays 12.5.
                            If CDbl(txt.Text) > 9999.999F Then
                                msng文字オフセット = 9999.999
                            ElseIf CDbl(txt.Text) < 0.001F Then
                                msng文字オフセット = 0.001
                            Else
                                msng文字オフセット = txt.Text
                            End If
                        End If
                        txt.Text = msng文字オフセット.ToString("0.####")
                    ' These two are clamped in Double and then stored in the Single fields.
                    Case "txt静バランス", "txt動バランス1"
                        Select Case txt.Name
                            Case "txt静バランス"
                                dbl = msng静バランス
                            Case Else
                                dbl = msng動バランス1
                        End Select
                        If IsNumeric(txt.Text) Then
                            If CDbl(txt.Text) > 9999.999F Then
                                dbl = 9999.999F
                            ElseIf CDbl(txt.Text) < 0.001F Then
                                dbl = 0.001F
                            Else
                                dbl = CDbl(txt.Text)
                            End If
                        End If

                        txt.Text = dbl.ToString("0.####")
                        Select Case txt.Name
                            Case "txt静バランス"
                                msng静バランス = dbl
                            Case Else
                                msng動バランス1 = dbl
                        End Select
                    ' Nine fields share the narrower range 0.001 to 99.999, e.g. "150" is stored
                    ' and shown as 99.999 and "-2" as 0.001.
                    Case "txt文字サイズ", "txt縮尺", "txt真円度", "txt保証真円度", "txt円筒度", "txt保証円筒度", "txt静止時", "txt保証静止時", "txt回転時1"
                        Select Case txt.Name
                            Case "txt文字サイズ"
                                sng = msng文字サイズ
                            Case "txt縮尺"
                                sng = msng縮尺
                            Case "txt真円度"
                                sng = msng真円度
                            Case "txt保証真円度"
                                sng = msng保証真円度
                            Case "txt円筒度"
                                sng = msng円筒度
                            Case "txt保証円筒度"
                                sng = msng保証円筒度
                            Case "txt静止時"
                                sng = msng静止時
                            Case "txt保証静止時"
                                sng = msng保証静止時
                            Case Else
                                sng = msng回転時1
                        End Select

                        ' sng was preloaded with the old value, so non-numeric input such as "abc"
                        ' falls through and restores it.
                        If IsNumeric(txt.Text) Then
                            If CDbl(txt.Text) > 99.999F Then
                                sng = 99.999
                            ElseIf CDbl(txt.Text) < 0.001F Then
                                sng = 0.001
                            Else
                                ' Within range the text is converted implicitly to Single.
                                sng = txt.Text
                            End If
                        End If
                        txt.Text = sng.ToString("0.####")

                        Select Case txt.Name
                            Case "txt文字サイズ"
                                msng文字サイズ = sng
                            Case "txt縮尺"
                                msng縮尺 = sng
                            Case "txt真円度"
                                msng真円度 = sng
                            Case "txt保証真円度"
                                msng保証真円度 = sng
                            Case "txt円筒度"
                                msng円筒度 = sng
                            Case "txt保証円筒度"
                                msng保証円筒度 = sng
                            Case "txt静止時"
                                msng静止時 = sng
                            Case "txt保証静止時"
                                msng保証静止時 = sng
                            Case Else
                                msng回転時1 = sng
                        End Select
                    ' Only txt回転時2 and txt動バランス2 reach here; their range is 0.001 to 9999.999.
                    Case Else
                        Select Case txt.Name
                            Case "txt回転時2"
                                sng = msng回転時2
                            Case Else
                                sng = msng動バランス2
                        End Select

                        If IsNumeric(txt.Text) Then
                            If CDbl(txt.Text) > 9999.999F Then
                                sng = 9999.999
                            ElseIf CDbl(txt.Text) < 0.001F Then
                                sng = 0.001
                            Else
                                sng = txt.Text
                            End If
                        End If
                        txt.Text = sng.ToString("0.####")

                        Select Case txt.Name
                            Case "txt回転時2"
                                msng回転時2 = sng
                            Case Else
                                msng動バランス2 = sng
                        End Select
                End Select

            ' Cleared last because rewriting txt.Text above raised TextChanged and set the flag
            ' again.
            mbln編集中 = False
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the next control in a fixed order for Enter. When a section's inputs are
    ''' disabled, CanFocus is False and focus jumps to the next section's check box. The order wraps
    ''' from the last dynamic balance box back to cbo基準点1.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo基準点1 Then
            txt文字サイズ.Focus()
        ElseIf sender Is txt文字サイズ Then
            txt文字オフセット.Focus()
        ElseIf sender Is txt文字オフセット Then
            txt縮尺.Focus()

        ElseIf sender Is txt縮尺 Then
            chk目標値と保証値.Focus()
        ElseIf sender Is chk目標値と保証値 Then
            chk真円度使用.Focus()
        ElseIf sender Is chk真円度使用 Then
            ' txt真円度 can take focus only when chk真円度使用 is on.
            If txt真円度.CanFocus = True Then
                txt真円度.Focus()
            Else
                chk円筒度使用.Focus()
            End If
        ElseIf sender Is txt真円度 Then
            cbo真円度単位.Focus()
        ElseIf sender Is cbo真円度単位 Then
            ' The guaranteed box is focusable only when both its section and chk目標値と保証値 are on.
            If txt保証真円度.CanFocus = True Then
                txt保証真円度.Focus()
            Else
                chk円筒度使用.Focus()
            End If
        ElseIf sender Is txt保証真円度 Then
            cbo保証真円度単位.Focus()
        ElseIf sender Is cbo保証真円度単位 Then
            chk円筒度使用.Focus()
        ElseIf sender Is chk円筒度使用 Then
            If txt円筒度.CanFocus = True Then
                txt円筒度.Focus()
            Else
                chk静止時使用.Focus()
            End If
        ElseIf sender Is txt円筒度 Then
            cbo円筒度単位.Focus()
        ElseIf sender Is cbo円筒度単位 Then
            If txt保証円筒度.CanFocus = True Then
                txt保証円筒度.Focus()
            Else
                chk静止時使用.Focus()
            End If
        ElseIf sender Is txt保証円筒度 Then
            cbo保証円筒度単位.Focus()
        ElseIf sender Is cbo保証円筒度単位 Then
            chk静止時使用.Focus()
        ElseIf sender Is chk静止時使用 Then
            If txt静止時.CanFocus = True Then
                txt静止時.Focus()
            Else
                chk回転時使用.Focus()
            End If
        ElseIf sender Is txt静止時 Then
            cbo静止時単位.Focus()
        ElseIf sender Is cbo静止時単位 Then
            If txt保証静止時.CanFocus = True Then
                txt保証静止時.Focus()
            Else
                chk回転時使用.Focus()
            End If
        ElseIf sender Is txt保証静止時 Then
            cbo保証静止時単位.Focus()
        ElseIf sender Is cbo保証静止時単位 Then
            chk回転時使用.Focus()
        ElseIf sender Is chk回転時使用 Then
            If txt回転時1.CanFocus = True Then
                txt回転時1.Focus()
            Else
                chk静バランス使用.Focus()
            End If
        ElseIf sender Is txt回転時1 Then
            cbo回転時単位.Focus()
        ElseIf sender Is cbo回転時単位 Then
            txt回転時2.Focus()
        ElseIf sender Is txt回転時2 Then
            chk静バランス使用.Focus()

        ElseIf sender Is chk静バランス使用 Then
            If txt静バランス.CanFocus = True Then
                txt静バランス.Focus()
            Else
                chk動バランス使用.Focus()
            End If
        ElseIf sender Is txt静バランス Then
            chk動バランス使用.Focus()
        ElseIf sender Is chk動バランス使用 Then
            ' When dynamic balance is off the whole group is disabled, so focus wraps to the
            ' start.
            If grp入力種類.CanFocus = True Then
                If rdo入力種類_1.Checked = True Then
                    rdo入力種類_1.Focus()
                Else
                    rdo入力種類_2.Focus()
                End If
            Else
                cbo基準点1.Focus()
            End If
        ElseIf sender Is rdo入力種類_1 Or sender Is rdo入力種類_2 Then
            If cbo等級.CanFocus = True Then
                cbo等級.Focus()
            Else
                txt動バランス1.Focus()
            End If
        ElseIf sender Is txt動バランス1 Then
            cbo動バランス単位.Focus()
        ElseIf sender Is rdo入力種類_2 Then
            cbo等級.Focus()
        ElseIf sender Is cbo動バランス単位 Or sender Is cbo等級 Then
            txt動バランス2.Focus()
        ElseIf sender Is txt動バランス2 Then
            cbo基準点1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds enabled state and layout when any section check box or input-type option changes,
    ''' except while データ読込 is filling the controls.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk目標値と保証値.CheckedChanged, chk円筒度使用.CheckedChanged, chk真円度使用.CheckedChanged, chk静止時使用.CheckedChanged, chk動バランス使用.CheckedChanged, chk回転時使用.CheckedChanged, chk静バランス使用.CheckedChanged, rdo入力種類_1.CheckedChanged, rdo入力種類_2.CheckedChanged
        If mblnイベント停止 = False Then
            状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then loads the template row into the form; nothing is written until
    ''' the form later saves.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
            If MsgBox("初期化しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "初期化") = MsgBoxResult.No Then
                Exit Sub
            End If
            データ読込(True)
            状態変更()
    End Sub

    ''' <summary>
    ''' The form is disabled for the duration of the 基準点指定 call and enabled again after it returns.
    ''' </summary>
    Private Sub btn基準点1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click
        Me.Enabled = False
        基準点指定(Me, 1)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the table row and the reference point, opens frm図面作成 and closes this form; it handles
    ''' btn戻る.
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim btn As Button

        btn = sender
        Me.Cursor = Cursors.WaitCursor
            データ書込()
            基準点書込()

            Dim frm図面作成機能 As New frm図面作成

            frm図面作成機能.Show()


            Me.Close()

    End Sub

    ''' <summary>
    ''' Saves first, then runs 精度表チェック, 命令準備 and 精度表出力 in that order, stopping after either of the
    ''' first two if it reports failure or gblnキャンセル is set.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Dim blnFLG As Boolean
        Dim stu精度表チェック As 精度表チェック用
        stu精度表チェック = Nothing

        Dim lng処理番号 As Long
        Dim myfrm処理中 As frm処理中

        Me.Enabled = False
        gblnキャンセル = False

        ' DoEvents lets the progress form paint before the long work starts.
        myfrm処理中 = New frm処理中
        myfrm処理中.Show()
        Application.DoEvents()

        データ書込()
        基準点書込()
        ' The check structure gets the location name "精度表" and bln付属出力 False before 精度表チェック
        ' receives it.
        stu精度表チェック.strエラー場所 = "精度表"
        stu精度表チェック.bln付属出力 = False


        blnFLG = 精度表チェック(gstu選択データ.lng図形番号, stu精度表チェック)
        If blnFLG = False Or gblnキャンセル = True Then
            ' The progress form is closed here only when gblnキャンセル is still False.
            If gblnキャンセル = False Then myfrm処理中.Close()
            Me.Enabled = True
            Return
        End If

        ' A returned number of 0 is treated as failure.
        lng処理番号 = 命令準備()
        If lng処理番号 = 0 Or gblnキャンセル = True Then
            If gblnキャンセル = False Then myfrm処理中.Close()
            Me.Enabled = True
            Return
        End If
        With gstu現在スタイルデータ
            .bln出力済み = False

            ' Output uses the reference point 1 coordinates and the same check structure filled
            ' above.
            blnFLG = 精度表出力(lng処理番号, gsng基準点1X, gsng基準点1Y, gstu選択データ.lng図形番号, stu精度表チェック)

        End With

        If gblnキャンセル = False Then myfrm処理中.Close()
        Me.Enabled = True
    End Sub
End Class
