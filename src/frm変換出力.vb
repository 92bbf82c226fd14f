''' <summary>
''' Collects drawing files into a list and converts each one to DXF or DWG output in a chosen
''' folder. The output format, both version texts and the output folder are kept in table TM_変換出力.
''' データ読込 fills the controls from a row of that table, and 状態変更 shows whichever version combo
''' matches the chosen format. データ書込 writes the controls back to row 作図番号 1 before converting and
''' before returning to the main menu. The version-fetch button drives a running CAD application
''' through command strings and fills the matching version combo with the results.
''' </summary>
Public Class frm変換出力
    ''' <summary>
    ''' Connection
    ''' </summary>
    Private Connection As System.Data.OleDb.OleDbConnection = New OleDb.OleDbConnection
    ''' <summary>
    ''' mblnイベント停止
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' mbln編集中
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' mstrTarget
    ''' </summary>
    Private mstrTarget As String

    ''' <summary>
    ''' 状態変更
    ''' </summary>
    Private Sub 状態変更()
        ' rdo記録形式_1 means DXF output and rdo記録形式_2 means DWG. Exactly one label and combo pair is
        ' visible, and because frmLoad stacks the pairs at the same Top, the swap happens in
        ' place.
        Dim blnDXF As Boolean

        If rdo記録形式_1.Checked Then
            blnDXF = True
        Else
            blnDXF = False
        End If

        lblDXFバージョン.Visible = blnDXF
        cboDXFバージョン.Visible = blnDXF
        lblDWGバージョン.Visible = IIf(blnDXF, False, True)
        cboDWGバージョン.Visible = IIf(blnDXF, False, True)

    End Sub
    ''' <summary>
    ''' frmLoad 
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pressing F1 opens kurara.chm from the startup folder at the given topic id.
        Dim objHelp As New HelpProvider
        objHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        objHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        objHelp.SetHelpKeyword(Me, "119000")

        ' The connection string must be set before データ読込, because the adapter opens and closes
        ' this connection itself during Fill.
        Connection.ConnectionString = 作図ツール.gstr接続文字列

        ' An empty mstrTarget makes the first mouse click in the output-folder box select all its
        ' text.
        mstrTarget = ""

        ' Overlays the DWG pair on the DXF pair so that 状態変更 only has to toggle visibility.
        lblDWGバージョン.Top = lblDXFバージョン.Top
        cboDWGバージョン.Top = cboDXFバージョン.Top

        データ読込(False)

        状態変更()

        ' The list starts empty, so remove and clear stay disabled and the count shows 0.
        btn削除.Enabled = False
        btnクリア.Enabled = False

        lblファイル数_h.Text = 0

        ' Loading the text box and DXF combo fires TextChanged, which sets the edit flag, so it is
        ' reset here to treat loaded values as unedited.
        mbln編集中 = False

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' データ読込
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim Ds As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim lng作図番号 As Long
        Dim DRV As DataRowView

        ' Blocks 変更 while the radios are set from the row. Callers run 状態変更 themselves afterwards.
        mblnイベント停止 = True

        ' Any failure, including a missing row, shows the message titled 異常終了 and then End
        ' terminates the whole application.
        Try
            ' Row 0 holds the defaults and row 1 the saved settings. Reading row 0 only changes
            ' the controls, and the next データ書込 copies those values into row 1.
            If bln初期化 = True Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If

            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_変換出力 WHERE 作図番号 = " & lng作図番号, Connection)
            DA.Fill(Ds, "TM_変換出力")
            DV.Table = Ds.Tables("TM_変換出力")
            ' Takes the first matching row and assumes the query returned at least one.
            DRV = DV.Item(0)

            ' A True 記録形式 selects DXF output.
            If DRV.Item("記録形式") = True Then
                rdo記録形式_1.Checked = True
            Else
                rdo記録形式_2.Checked = True
            End If
            ' NULL columns show as empty text. データ書込 turns empty text back into NULL, so the two
            ' round-trip.
            cboDXFバージョン.Text = IIf(IsDBNull(DRV.Item("DXFバージョン")), "", DRV.Item("DXFバージョン"))
            cboDWGバージョン.Text = IIf(IsDBNull(DRV.Item("DWGバージョン")), "", DRV.Item("DWGバージョン"))
            txt出力フォルダ.Text = IIf(IsDBNull(DRV.Item("出力フォルダ")), "", DRV.Item("出力フォルダ"))

            mblnイベント停止 = False

        Catch e As Exception
            作図ツール.Result = MsgBox(e.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End

        End Try
    End Sub
    ''' <summary>
    ''' データ書込
    ''' </summary>
    Private Sub データ書込()
        Dim Ds As New DataSet
        Dim DA As New OleDb.OleDbDataAdapter
        Dim DV As New DataView
        Dim DB As New OleDb.OleDbCommandBuilder
        Dim DRV As DataRowView

        Try
            ' Saving always targets row 1 and never the defaults row 0.
            DA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_変換出力 WHERE 作図番号 = 1;", Connection)
            DA.Fill(Ds, "TM_変換出力")
            DV.Table = Ds.Tables("TM_変換出力")
            DRV = DV.Item(0)

            ' Stores True for DXF output, the inverse of the mapping in データ読込.
            DRV.Item("記録形式") = rdo記録形式_1.Checked
            DRV.Item("DXFバージョン") = IIf(cboDXFバージョン.Text = "", DBNull.Value, cboDXFバージョン.Text)
            DRV.Item("DWGバージョン") = IIf(cboDWGバージョン.Text = "", DBNull.Value, cboDWGバージョン.Text)
            DRV.Item("出力フォルダ") = IIf(txt出力フォルダ.Text = "", DBNull.Value, txt出力フォルダ.Text)

            ' The command builder derives the UPDATE statement from the SELECT, which requires the
            ' table to have a primary key or unique column.
            DB.DataAdapter = DA
            ' Only the modified row is sent back to the database.
            DA.Update(Ds, "TM_変換出力")

        Catch e As Exception
            作図ツール.Result = MsgBox(e.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "異常終了")
            End

        End Try
    End Sub
    ''' <summary>
    ''' lst変換_DragEnter
    ''' </summary>
    Private Sub lst変換_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lst変換.DragEnter
        ' Accepts only file-drop data, and shows the copy cursor for it.
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' lst変換_DragDrop
    ''' </summary>
    Private Sub lst変換_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lst変換.DragDrop
        Dim blnOK As Boolean
        Dim intCnt As Integer
        Dim FILENAME() As String

        ' Holds the full paths of every dropped item. Folders fail File.Exists below and are
        ' skipped.
        FILENAME = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        For Each varFILE As String In FILENAME
            blnOK = True
            If System.IO.File.Exists(varFILE) Then
                For intCnt = 0 To lst変換.Items.Count - 1
                    ' Duplicates are found by an exact, case-sensitive string comparison with each
                    ' listed path.
                    If varFILE = lst変換.Items.Item(intCnt) Then
                        blnOK = False
                        Exit For
                    End If
                Next
            Else
                blnOK = False
            End If
            If blnOK Then
                lst変換.Items.Add(varFILE)
            End If
        Next
        lblファイル数_h.Text = lst変換.Items.Count

        ' Only enables the buttons here, since a drop never shrinks the list.
        If lst変換.Items.Count > 0 Then
            btn削除.Enabled = True
            btnクリア.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' コントロール_KeyPress
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lst変換.KeyPress, cboDWGバージョン.KeyPress, cboDXFバージョン.KeyPress, txt出力フォルダ.KeyPress, rdo記録形式_1.KeyPress, rdo記録形式_2.KeyPress
        Dim IntKaigyou As System.Int16

        ' Enter arrives as character code 13, which equals Keys.Enter.
        IntKaigyou = Asc(e.KeyChar)

        If IntKaigyou = Keys.Enter Then

            ' In a text box the first Enter truncates the text and selects all of it, and a second
            ' Enter, with everything already selected, moves focus. Other controls move focus on
            ' the first Enter.
            If TypeOf sender Is System.Windows.Forms.TextBox Then

                Dim t As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
                テキスト更新(sender)

                If t.SelectionLength <> Len(t.Text) Then
                    t.SelectionStart = 0
                    t.SelectionLength = Len(t.Text)
                Else
                    タブ管理(sender)
                End If
            Else

                タブ管理(sender)

            End If


            ' Marks Enter as handled so the control does no further processing of it.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' 変更
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo記録形式_1.CheckedChanged, rdo記録形式_2.CheckedChanged
        ' Ignored while データ読込 is setting the radios.
        If mblnイベント停止 = False Then
            状態変更()
        End If
    End Sub
    ''' <summary>
    ''' テキスト_Enter
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt出力フォルダ.Enter
        Dim txt処理 As TextBox = DirectCast(sender, TextBox)

        txt処理.SelectAll()
    End Sub
    ''' <summary>
    ''' テキスト_MouseDown
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt出力フォルダ.MouseDown
        Dim txt処理 As TextBox = DirectCast(sender, TextBox)

        ' Selects all only on the first click after entering the box, so later clicks can place
        ' the caret. テキスト_Leave clears mstrTarget again.
        If mstrTarget <> txt処理.Name Then
            mstrTarget = txt処理.Name
            txt処理.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' テキスト_Leave
    ''' </summary>
    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt出力フォルダ.Leave
        Dim txt処理 As TextBox = DirectCast(sender, TextBox)

        If mstrTarget = txt処理.Name Then
            mstrTarget = ""
        End If
    End Sub
    ''' <summary>
    ''' テキスト_TextChanged
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt出力フォルダ.TextChanged, cboDXFバージョン.TextChanged
        ' Only the output-folder box and the DXF combo set this flag, so edits in the DWG combo
        ' are never truncated.
        mbln編集中 = True
    End Sub
    ''' <summary>
    ''' テキスト_Validating
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt出力フォルダ.Validating, cboDXFバージョン.Validating
        テキスト更新(sender)
    End Sub
    ''' <summary>
    ''' テキスト更新
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        ' Truncates only after an edit, limiting a text box to 250 characters and a combo box to
        ' 10. For example, "ABCDEFGHIJKL" in a combo becomes "ABCDEFGHIJ". Clearing the flag stops
        ' the same text from being cut again until the next change.
        If mbln編集中 Then
            If TypeOf sender Is System.Windows.Forms.TextBox Then
                Dim t As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
                t.Text = Microsoft.VisualBasic.Left(t.Text, 250)
            Else
                ' Any sender that is not a TextBox is assumed to be a ComboBox.
                Dim c As System.Windows.Forms.ComboBox = DirectCast(sender, System.Windows.Forms.ComboBox)
                c.Text = Microsoft.VisualBasic.Left(c.Text, 10)
            End If
            mbln編集中 = False
        End If
    End Sub
    ''' <summary>
    ''' タブ管理
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        ' Focus moves from the radios to the visible version combo, then the output folder, then
        ' the list, and back to the checked radio. The hidden combo has CanFocus False, which is
        ' how the right one is picked.
        If sender Is rdo記録形式_1 Or sender Is rdo記録形式_2 Then

            If cboDXFバージョン.CanFocus Then
                cboDXFバージョン.Focus()
            Else
                cboDWGバージョン.Focus()
            End If

        ElseIf sender Is cboDXFバージョン Or sender Is cboDWGバージョン Then
            txt出力フォルダ.Focus()
        ElseIf sender Is txt出力フォルダ Then
            lst変換.Focus()
        ElseIf sender Is lst変換 Then
            If rdo記録形式_1.Checked Then
                rdo記録形式_1.Focus()
            Else
                rdo記録形式_2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' フォーム移動
    ''' </summary>
    Private Sub フォーム移動(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        ' Saves the settings before opening the main menu and closing this form.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        データ書込()

        Dim frm As New frmメインメニュー
        frm.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' btn参照_Click
    ''' </summary>
    Private Sub btn参照_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn参照.Click
        Dim blnOK As Boolean
        Dim intCnt As Integer
        Dim dlgOpen As New OpenFileDialog
        Dim strFileName As String

        With dlgOpen
            .Title = "読込ファイル"
            ' The file filter of the dialog follows the chosen output format.
            If rdo記録形式_1.Checked Then
                .Filter = gstrFileFilterDWG
            Else
                .Filter = gstrFileFilterDXF
            End If
            .Multiselect = True
        End With

        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            For Each strFileName In dlgOpen.FileNames
                blnOK = True
                ' Applies the same exact-match duplicate rule as drag and drop.
                For intCnt = 0 To lst変換.Items.Count - 1
                    If strFileName = lst変換.Items.Item(intCnt) Then
                        blnOK = False
                        Exit For
                    End If
                Next intCnt
                If blnOK = True Then
                    lst変換.Items.Add(strFileName)
                End If
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

        lblファイル数_h.Text = lst変換.Items.Count

        ' Sets the buttons both ways, because cancelling the dialog leaves the list unchanged.
        If lst変換.Items.Count = 0 Then
            btn削除.Enabled = False
            btnクリア.Enabled = False
        Else
            btn削除.Enabled = True
            btnクリア.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' btn変換_Click
    ''' </summary>
    Private Sub btn変換_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn変換.Click
        Dim blnエラー As Boolean, blnDXFBAK As Boolean
        Dim intCnt As Integer, blnKaishi As Boolean, blnSyuuryou As Boolean
        Dim blnz軸判断無視 As Boolean
        Dim blnOK As Boolean

        If lst変換.Items.Count = 0 Then
            作図ツール.Result = MsgBox("ファイルを選択して下さい", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "変換")
            Exit Sub
        End If

        If MsgBoxResult.No = MsgBox(lst変換.Items.Count & "件のファイルを変換出力しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "変換") Then
            Exit Sub
        End If

        データ書込()

        ' Disables the form so that nothing can be changed while files are converting.
        Me.Enabled = False

        ' The same three flag variables are passed for every file, so any value a conversion
        ' leaves in them carries over to later files.
        blnエラー = False
        blnDXFBAK = False
        blnz軸判断無視 = False

        For intCnt = 0 To lst変換.Items.Count - 1
            ' Only the first file gets blnKaishi and only the last gets blnSyuuryou. With a single
            ' file, both are True.
            If intCnt = 0 Then
                blnKaishi = True
            Else
                blnKaishi = False
            End If

            If intCnt = lst変換.Items.Count - 1 Then
                blnSyuuryou = True
            Else
                blnSyuuryou = False
            End If

            If rdo記録形式_1.Checked = True Then
                blnOK = DXF変換(lst変換.Items.Item(intCnt), cboDXFバージョン.Text, txt出力フォルダ.Text, blnKaishi, blnSyuuryou, blnエラー, blnDXFBAK, blnz軸判断無視)
            Else
                blnOK = DWG変換(lst変換.Items.Item(intCnt), cboDWGバージョン.Text, txt出力フォルダ.Text, blnKaishi, blnSyuuryou, blnエラー, blnDXFBAK, blnz軸判断無視)
            End If

            ' A failed file stops the run at that point, and no summary is shown.
            If blnOK = False Then
                Me.Enabled = True
                Me.Activate()
                Exit Sub
            End If
        Next intCnt

        ' After a completed loop intCnt is one past the last index, so with 3 files the message
        ' reports 3.
        Me.Activate()
        作図ツール.Result = MsgBox(intCnt & "件のファイルを変換しました", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "変換")

        Me.Enabled = True

    End Sub
    ''' <summary>
    ''' btn初期化_Click
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBoxResult.No = MsgBox("初期化しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "初期化") Then
            Exit Sub
        End If

        データ読込(True)

        状態変更()

        ' Clears the list as well as restoring the default settings.
        lst変換.Items.Clear()
        lblファイル数_h.Text = 0

        btn削除.Enabled = False

        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' btn出力フォルダ参照_Click
    ''' </summary>
    Private Sub btn出力フォルダ参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn出力フォルダ参照.Click
        Dim Result As DialogResult
        Dim objFBD As New FolderBrowserDialog

        objFBD.Description = "出力位置"

        Result = objFBD.ShowDialog()

        If Result = DialogResult.OK Then

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            txt出力フォルダ.Text = objFBD.SelectedPath

            Me.Cursor = System.Windows.Forms.Cursors.Default

        End If

    End Sub
    ''' <summary>
    ''' btn取得_Click
    ''' </summary>
    Private Sub btn取得_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn取得.Click
        Dim blnフラグ As Boolean, bytテンポラリー As Byte
        Dim cbo対象 As ComboBox, strコマンド As String, lngCAD As Long, blnOK As Boolean
        Dim strテンポラリー As String, strTmp As String, strTmps(0) As String
        Dim blnファイルダイアログ設定 As Boolean, strファイルダイアログ設定 As String = ""
        Dim strオプション As String

        If rdo記録形式_1.Checked Then
            ' The temporary output file sits in the startup folder, and its name depends on the
            ' format.
            strテンポラリー = Application.StartupPath & "\" & gconCADDXFTMPファイル
            strオプション = "DXF"
        Else
            strテンポラリー = Application.StartupPath & "\" & gconCADTMPファイル
            strオプション = "DWG"
        End If

        lngCAD = 命令準備()
        ' A zero from 命令準備 means there is no target to send commands to, so the method stops.
        If lngCAD = 0 Then
            Exit Sub
        End If

        ' Sets FILEDIA to 0 so that later commands read file names from the command line.
        strコマンド = "_FILEDIA" & vbCr & "0" & vbCr
        MSG送信(lngCAD, strコマンド)

        blnOK = 指定待ち(gcon指定待ち_確認_コマンド, strコマンド, blnフラグ)
        If blnOK = False Then
            ' The flag decides the message: True means the command was seen but the variable could
            ' not be read, and False asks for the CAD application to be started.
            If blnフラグ = True Then
                bytテンポラリー = MsgBox("変数を取得できません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
                Exit Sub
            Else
                bytテンポラリー = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
                Exit Sub
            End If

        End If

        blnOK = 変数取得(strコマンド, strファイルダイアログ設定)
        If blnOK = False Then
            bytテンポラリー = MsgBox("変数を取得できません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
            Exit Sub
        End If

        ' Remembers whether FILEDIA was 1 so it can be turned back on at the end.
        If strファイルダイアログ設定 = "1" Then
            blnファイルダイアログ設定 = True
        Else
            blnファイルダイアログ設定 = False
        End If

        If rdo記録形式_1.Checked Then
            ' The DXF path runs DXFOUT with the temporary file and then sends "V" and three
            ' returns. The DWG path sends SAVEAS with the temporary file.
            strコマンド = "_DXFOUT" & vbCr & strテンポラリー & vbCr
            MSG送信(lngCAD, strコマンド)
            strコマンド = "V" & vbCr & vbCr & vbCr
        Else
            strコマンド = "_SAVEAS" & vbCr & strテンポラリー & vbCr
        End If
        MSG送信(lngCAD, strコマンド)

        ' Sends Escape, character 27, to cancel any prompt left open.
        MSG送信(lngCAD, Chr(27))

        blnOK = 指定待ち(gcon指定待ち_確認_コマンド, strコマンド, blnフラグ)
        If blnOK = False Then
            If blnフラグ = True Then
                If rdo記録形式_1.Checked Then
                    bytテンポラリー = MsgBox("DXFOUTの設定が完了出来ません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
                Else
                    bytテンポラリー = MsgBox("SAVEASの設定が完了出来ません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
                End If

                Exit Sub
            Else
                bytテンポラリー = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
                Exit Sub
            End If

        End If


        If rdo記録形式_1.Checked Then
            ' Parses the version names out of the command echo in strコマンド into strTmps.
            blnOK = DXFバージョン取得(strコマンド, strTmps)
        Else
            blnOK = DWGバージョン取得(strコマンド, strTmps)
        End If

        If blnOK = False Then
            bytテンポラリー = MsgBox("変数を取得できません", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")
            Exit Sub
        End If

        If rdo記録形式_1.Checked Then
            blnOK = DXFバージョン取得(strコマンド, strTmps)
            cbo対象 = cboDXFバージョン
        Else
            blnOK = DWGバージョン取得(strコマンド, strTmps)
            cbo対象 = cboDWGバージョン
        End If

        ' Replaces the list of the combo for the current format only.
        cbo対象.Items.Clear()

        For Each strTmp In strTmps
            cbo対象.Items.Add(strTmp)
        Next


        bytテンポラリー = MsgBox(strTmps.Length & "つのバージョンを取得しました", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, strオプション & "バージョン取得")

        ' Restores FILEDIA only if it was 1 before the method changed it.
        If blnファイルダイアログ設定 Then
            strコマンド = "_FILEDIA" & vbCr & "1" & vbCr
            MSG送信(lngCAD, strコマンド)
        End If

    End Sub
    ''' <summary>
    ''' btn削除_Click
    ''' </summary>
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        ' Repeatedly removes the lowest selected item until nothing is selected, which handles
        ' multiple selection. With indices 1 and 3 selected, item 1 goes first, and the old item
        ' 3, now at index 2, goes next.
        Do Until lst変換.SelectedIndices.Count = 0
            lst変換.Items.RemoveAt(lst変換.SelectedIndex)
        Loop

        lblファイル数_h.Text = lst変換.Items.Count

        If lst変換.Items.Count = 0 Then
            btn削除.Enabled = False
            btnクリア.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' btnクリア_Click
    ''' </summary>
    Private Sub btnクリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnクリア.Click
        ' Empties the list and disables both buttons, since there is nothing left to remove.
        lst変換.Items.Clear()
        lblファイル数_h.Text = lst変換.Items.Count

        btn削除.Enabled = False
        btnクリア.Enabled = False

    End Sub
    ''' <summary>
    ''' btn保存ダイアログオン_Click
    ''' </summary>
    Private Sub btn保存ダイアログオン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn保存ダイアログオン.Click
        Dim bty As Byte
        Dim lng命令準備 As Long

        ' Stops when 命令準備 returns 0. Otherwise it passes the value to 保存ダイアログオン and then shows a
        ' completion message.
        lng命令準備 = 命令準備()
        If lng命令準備 = 0 Then
            Exit Sub
        End If


        保存ダイアログオン(lng命令準備)

        bty = MsgBox("出力完了", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "バージョン取得")
    End Sub

End Class
