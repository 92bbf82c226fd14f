' Lets the user edit the corner treatment choices and corner sizes stored in one TM_ロール row, for
' the figure number held in gstu選択データ, and writes them back on return. On load, データ読込 fills
' fourteen treatment combos (無し, Ｃ面, Ｒ面) and fourteen size boxes from the row and enables each
' combo from the row's flags. 状態変更 then enables a size box only where its combo is enabled and set
' to a treatment. Typed sizes pass through テキスト更新, which clamps and reformats them into the msng
' fields, and データ書込 saves those fields rather than the box text. Two Boolean flags keep change
' handling off while loading and mark text that has not been committed.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class frmロール角処理
    ''' <summary>
    ''' Shared by データ読込 and データ書込. frmLoad sets its connection string before the first read, and
    ''' データ書込 opens and closes it itself.
    ''' </summary>
    Dim Connection As New System.Data.OleDb.OleDbConnection()
    ''' <summary>
    ''' Starts True so that SelectedIndexChanged events raised while the form is being filled do not
    ''' run 状態変更. データ読込 sets it True again while loading and sets it False only after the row has
    ''' been applied.
    ''' </summary>
    Dim mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by TextChanged on any size box and cleared by テキスト更新 and at the end of frmLoad. All
    ''' fourteen boxes share this one flag, so テキスト更新 does nothing when no text has changed since
    ''' the last commit.
    ''' </summary>
    Dim mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the size box that last took a mouse click, or empty. テキスト_MouseDown uses it to
    ''' select all text only on the first click into a box.
    ''' </summary>
    Dim mstrTarget As String

    ''' <summary>
    ''' Cached numeric size, one field per corner. Each is loaded from the row and replaced by
    ''' テキスト更新 after clamping. These fields are what データ書込 saves, so text in a box that has not been
    ''' committed is not written.
    ''' </summary>
    Dim msngゴム巻左角の大きさ As Single
    Dim msng左外角の大きさ As Single
    Dim msng左内角の大きさ As Single
    Dim msng左開先奥角の大きさ As Single
    Dim msng左二段目開先手前角の大きさ As Single
    Dim msng左二段目開先奥角の大きさ As Single
    Dim msng中央左角の大きさ As Single
    Dim msngゴム巻右角の大きさ As Single
    Dim msng右外角の大きさ As Single
    Dim msng右内角の大きさ As Single
    Dim msng右開先奥角の大きさ As Single
    Dim msng右二段目開先手前角の大きさ As Single
    Dim msng右二段目開先奥角の大きさ As Single
    Dim msng中央右角の大きさ As Single

    ''' <summary>
    ''' Enables each size label and box only when its treatment combo is itself enabled and its
    ''' selection differs from gcon角処理_無し. It reads the Enabled state that データ読込 gave the combos, so
    ''' it must run after that method. A disabled combo always leaves its size disabled, whatever
    ''' its stored selection.
    ''' </summary>
    Private Sub 状態変更()
        Dim blnEnabled As Boolean
        'ゴム巻左角
        If cboゴム巻左角処理.Enabled And cboゴム巻左角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lblゴム巻左角の大きさ.Enabled = blnEnabled
        txtゴム巻左角の大きさ.Enabled = blnEnabled
        '左外角
        If cbo左外角処理.Enabled And cbo左外角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl左外角の大きさ.Enabled = blnEnabled
        txt左外角の大きさ.Enabled = blnEnabled
        '左内角
        If cbo左内角処理.Enabled And cbo左内角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl左内角の大きさ.Enabled = blnEnabled
        txt左内角の大きさ.Enabled = blnEnabled
        '左開先奥角
        If cbo左開先奥角処理.Enabled And cbo左開先奥角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl左開先奥角の大きさ.Enabled = blnEnabled
        txt左開先奥角の大きさ.Enabled = blnEnabled
        '左二段目開先手前角
        If cbo左二段目開先手前角処理.Enabled And cbo左二段目開先手前角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl左二段目開先手前角の大きさ.Enabled = blnEnabled
        txt左二段目開先手前角の大きさ.Enabled = blnEnabled
        '左二段目開先奥角
        If cbo左二段目開先奥角処理.Enabled And cbo左二段目開先奥角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl左二段目開先奥角の大きさ.Enabled = blnEnabled
        txt左二段目開先奥角の大きさ.Enabled = blnEnabled
        '中央左角
        If cbo中央左角処理.Enabled And cbo中央左角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl中央左角の大きさ.Enabled = blnEnabled
        txt中央左角の大きさ.Enabled = blnEnabled
        'ゴム巻右角
        If cboゴム巻右角処理.Enabled And cboゴム巻右角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lblゴム巻右角の大きさ.Enabled = blnEnabled
        txtゴム巻右角の大きさ.Enabled = blnEnabled
        '右外角
        If cbo右外角処理.Enabled And cbo右外角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl右外角の大きさ.Enabled = blnEnabled
        txt右外角の大きさ.Enabled = blnEnabled
        '右内角
        If cbo右内角処理.Enabled And cbo右内角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl右内角の大きさ.Enabled = blnEnabled
        txt右内角の大きさ.Enabled = blnEnabled
        '右開先奥角
        If cbo右開先奥角処理.Enabled And cbo右開先奥角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl右開先奥角の大きさ.Enabled = blnEnabled
        txt右開先奥角の大きさ.Enabled = blnEnabled
        '右二段目開先手前角
        If cbo右二段目開先手前角処理.Enabled And cbo右二段目開先手前角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl右二段目開先手前角の大きさ.Enabled = blnEnabled
        txt右二段目開先手前角の大きさ.Enabled = blnEnabled
        '右二段目開先奥角
        If cbo右二段目開先奥角処理.Enabled And cbo右二段目開先奥角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl右二段目開先奥角の大きさ.Enabled = blnEnabled
        txt右二段目開先奥角の大きさ.Enabled = blnEnabled
        '中央右角
        If cbo中央右角処理.Enabled And cbo中央右角処理.SelectedIndex <> gcon角処理_無し Then
            blnEnabled = True
        Else
            blnEnabled = False
        End If
        lbl中央右角の大きさ.Enabled = blnEnabled
        txt中央右角の大きさ.Enabled = blnEnabled

    End Sub

    ''' <summary>
    ''' The order of steps matters. Combo items must exist before データ読込 assigns SelectedIndex, and
    ''' the connection string must be set before the query. 状態変更 must follow データ読込, which sets the
    ''' combos' Enabled flags. mbln編集中 is cleared last because filling the size boxes raises
    ''' TextChanged.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ヘルプファイルを設定
        Dim hp As HelpProvider = New HelpProvider()
        ' F1 on the form opens kurara.chm from the executable's folder, at the keyword below read
        ' as a topic ID.
        hp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hp.SetHelpKeyword(Me, "101030")

        'ゴム巻左角処理
        With cboゴム巻左角処理.Items
            ' Item positions are the stored treatment codes. データ読込 puts the column value straight
            ' into SelectedIndex and データ書込 saves SelectedIndex, so 無し, Ｃ面 and Ｒ面 must stay in this
            ' order in every combo.
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        'コンボボックスの項目を設定
        '左外角処理
        With cbo左外角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '左内角処理
        With cbo左内角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '左開先奥角処理
        With cbo左開先奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '左二段目開先手前角処理
        With cbo左二段目開先手前角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '左二段目開先奥角処理
        With cbo左二段目開先奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '中央左角処理
        With cbo中央左角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        'ゴム巻右角処理
        With cboゴム巻右角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '右外角処理
        With cbo右外角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '右内角処理
        With cbo右内角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '右開先奥角処理
        With cbo右開先奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '右二段目開先手前角処理
        With cbo右二段目開先手前角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '右二段目開先奥角処理
        With cbo右二段目開先奥角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        '中央右角処理
        With cbo中央右角処理.Items
            .Add("無し")
            .Add("Ｃ面")
            .Add("Ｒ面")
        End With

        'DB接続文字列の設定
        Connection.ConnectionString = gstr接続文字列

        'DB処理
        mstrTarget = ""

        Call データ読込()

        Call 状態変更()

        ' Header labels show the number and name of the figure being edited.
        lbl番号_h.Text = CStr(gstu選択データ.lng図形番号)
        lbl図形名_h.Text = gstu選択データ.str図形名

        mbln編集中 = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the selected figure's TM_ロール row into the size fields, size boxes and combos, then
    ''' enables each treatment combo from the row's flags. Change events are suspended throughout,
    ''' so setting SelectedIndex does not run 状態変更 partway. Any failure shows the message and ends
    ''' the application: no matching row, a null column, or a stored code outside the combo's three
    ''' positions.
    ''' </summary>
    Private Sub データ読込()
        Dim ds As New System.Data.DataSet
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim dv As New System.Data.DataView
        Dim drv As DataRowView
        Dim blnEnabled As Boolean

        mblnイベント停止 = True
        Try

            '該当レコードの読込
            da = New OleDbDataAdapter("SELECT * FROM TM_ロール WHERE 図形番号 = " & gstu選択データ.lng図形番号, Connection)
            da.Fill(ds, "TM_ロール")

            dv.Table = ds.Tables("TM_ロール")
            drv = dv.Item(0)

            'コントロールの内容をセット
            'ロール角処理
            '外角処理
            msngゴム巻左角の大きさ = CType(drv("ゴム巻左角の大きさ"), Single)
            msng左外角の大きさ = CType(drv("左外角の大きさ"), Single)
            msng左内角の大きさ = CType(drv("左内角の大きさ"), Single)
            msng左開先奥角の大きさ = CType(drv("左開先奥角の大きさ"), Single)
            msng左二段目開先手前角の大きさ = CType(drv("左二段目開先手前角の大きさ"), Single)
            msng左二段目開先奥角の大きさ = CType(drv("左二段目開先奥角の大きさ"), Single)
            msng中央左角の大きさ = CType(drv("中央左角の大きさ"), Single)
            msngゴム巻右角の大きさ = CType(drv("ゴム巻右角の大きさ"), Single)
            msng右外角の大きさ = CType(drv("右外角の大きさ"), Single)
            msng右内角の大きさ = CType(drv("右内角の大きさ"), Single)
            msng右開先奥角の大きさ = CType(drv("右開先奥角の大きさ"), Single)
            msng右二段目開先手前角の大きさ = CType(drv("右二段目開先手前角の大きさ"), Single)
            msng右二段目開先奥角の大きさ = CType(drv("右二段目開先奥角の大きさ"), Single)
            msng中央右角の大きさ = CType(drv("中央右角の大きさ"), Single)

            'コントロールの内容をセット
            cboゴム巻左角処理.SelectedIndex = CType(drv("ゴム巻左角処理"), Integer)
            ' The format 0.#### keeps up to four decimals and drops trailing zeros, so 2.5 shows
            ' as 2.5 and 1.23456 shows as 1.2346.
            txtゴム巻左角の大きさ.Text = msngゴム巻左角の大きさ.ToString("0.####")
            cbo左外角処理.SelectedIndex = CType(drv("左外角処理"), Integer)
            txt左外角の大きさ.Text = msng左外角の大きさ.ToString("0.####")
            cbo左内角処理.SelectedIndex = CType(drv("左内角処理"), Integer)
            txt左内角の大きさ.Text = msng左内角の大きさ.ToString("0.####")
            cbo左開先奥角処理.SelectedIndex = CType(drv("左開先奥角処理"), Integer)
            txt左開先奥角の大きさ.Text = msng左開先奥角の大きさ.ToString("0.####")
            cbo左二段目開先手前角処理.SelectedIndex = CType(drv("左二段目開先手前角処理"), Integer)
            txt左二段目開先手前角の大きさ.Text = msng左二段目開先手前角の大きさ.ToString("0.####")
            cbo左二段目開先奥角処理.SelectedIndex = CType(drv("左二段目開先奥角処理"), Integer)
            txt左二段目開先奥角の大きさ.Text = msng左二段目開先奥角の大きさ.ToString("0.####")
            cbo中央左角処理.SelectedIndex = CType(drv("中央左角処理"), Integer)
            txt中央左角の大きさ.Text = msng中央左角の大きさ.ToString("0.####")
            cboゴム巻右角処理.SelectedIndex = CType(drv("ゴム巻右角処理"), Integer)
            txtゴム巻右角の大きさ.Text = msngゴム巻右角の大きさ.ToString("0.####")
            cbo右外角処理.SelectedIndex = CType(drv("右外角処理"), Integer)
            txt右外角の大きさ.Text = msng右外角の大きさ.ToString("0.####")
            cbo右内角処理.SelectedIndex = CType(drv("右内角処理"), Integer)
            txt右内角の大きさ.Text = msng右内角の大きさ.ToString("0.####")
            cbo右開先奥角処理.SelectedIndex = CType(drv("右開先奥角処理"), Integer)
            txt右開先奥角の大きさ.Text = msng右開先奥角の大きさ.ToString("0.####")
            cbo右二段目開先手前角処理.SelectedIndex = CType(drv("右二段目開先手前角処理"), Integer)
            txt右二段目開先手前角の大きさ.Text = msng右二段目開先手前角の大きさ.ToString("0.####")
            cbo右二段目開先奥角処理.SelectedIndex = CType(drv("右二段目開先奥角処理"), Integer)
            txt右二段目開先奥角の大きさ.Text = msng右二段目開先奥角の大きさ.ToString("0.####")
            cbo中央右角処理.SelectedIndex = CType(drv("中央右角処理"), Integer)
            txt中央右角の大きさ.Text = msng中央右角の大きさ.ToString("0.####")

            '導出項目の設定
            'ゴム巻左角

            If drv("ゴム巻") = 0 Then
                blnEnabled = False
            Else
                blnEnabled = True
            End If

            lblゴム巻左角処理.Enabled = blnEnabled
            cboゴム巻左角処理.Enabled = blnEnabled
            lblゴム巻右角処理.Enabled = blnEnabled
            cboゴム巻右角処理.Enabled = blnEnabled

            '左内角処理
            blnEnabled = drv("本体内部")
            lbl左内角処理.Enabled = blnEnabled
            cbo左内角処理.Enabled = blnEnabled
            '右内角処理
            lbl右内角処理.Enabled = blnEnabled
            cbo右内角処理.Enabled = blnEnabled

            '左外角処理
            If drv("ゴム巻") <> 0 And drv("ゴム巻長さ") >= drv("長さ") Then
                blnEnabled = False
            Else
                blnEnabled = True
            End If
            lbl左外角処理.Enabled = blnEnabled
            cbo左外角処理.Enabled = blnEnabled
            '右外角処理
            lbl右外角処理.Enabled = blnEnabled
            cbo右外角処理.Enabled = blnEnabled


            '左開先奥角処理
            If drv("本体内部") = True And drv("左開先使用") = True Then
                blnEnabled = True
            Else
                blnEnabled = False
            End If
            lbl左開先奥角処理.Enabled = blnEnabled
            cbo左開先奥角処理.Enabled = blnEnabled
            '中央左角処理
            lbl中央左角処理.Enabled = blnEnabled
            cbo中央左角処理.Enabled = blnEnabled


            '左二段目開先手前角処理
            If drv("本体内部") = True And drv("左開先使用") = True And drv("左二段目開先使用") = True Then
                blnEnabled = True
            Else
                blnEnabled = False
            End If
            lbl左二段目開先手前角処理.Enabled = blnEnabled
            cbo左二段目開先手前角処理.Enabled = blnEnabled
            '左二段目開先奥角処理
            lbl左二段目開先奥角処理.Enabled = blnEnabled
            cbo左二段目開先奥角処理.Enabled = blnEnabled

            '右開先奥角処理
            If drv("本体内部") = True And drv("右開先使用") = True Then
                blnEnabled = True
            Else
                blnEnabled = False
            End If
            lbl右開先奥角処理.Enabled = blnEnabled
            cbo右開先奥角処理.Enabled = blnEnabled
            '中央右角処理
            lbl中央右角処理.Enabled = blnEnabled
            cbo中央右角処理.Enabled = blnEnabled

            '右二段目開先手前角処理
            If drv("本体内部") = True And drv("右開先使用") = True And drv("右二段目開先使用") = True Then
                blnEnabled = True
            Else
                blnEnabled = False
            End If
            lbl右二段目開先手前角処理.Enabled = blnEnabled
            cbo右二段目開先手前角処理.Enabled = blnEnabled
            '右二段目開先奥角処理
            lbl右二段目開先奥角処理.Enabled = blnEnabled
            cbo右二段目開先奥角処理.Enabled = blnEnabled

        Catch ex As Exception
            ' On any error the message is shown and End stops the whole application at once, so
            ' the form never stays open with partly loaded values.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        ' From here on, SelectedIndexChanged may refresh the size boxes. frmLoad still calls 状態変更
        ' once itself, because the changes made above were suppressed.
        mblnイベント停止 = False
    End Sub

    ''' <summary>
    ''' Writes all fourteen treatment codes and sizes back to the selected figure's row in one
    ''' UPDATE, whether or not their controls are enabled. Codes come from SelectedIndex and sizes
    ''' from the msng fields, so a size typed but not yet committed by テキスト更新 is not saved. On
    ''' failure the message is shown and End stops the application.
    ''' </summary>
    Private Sub データ書込()

        Try
            '保存処理
            Connection.Open()

            'データベースの書込

            Dim strSQL As String = "UPDATE [TM_ロール] SET "
            strSQL = strSQL & "左外角処理 = " & CStr(cbo左外角処理.SelectedIndex)
            strSQL = strSQL & ", 左外角の大きさ = " & CStr(msng左外角の大きさ)
            strSQL = strSQL & ", 左内角処理 = " & CStr(cbo左内角処理.SelectedIndex)
            strSQL = strSQL & ", 左内角の大きさ = " & CStr(msng左内角の大きさ)
            strSQL = strSQL & ", 右外角処理 = " & CStr(cbo右外角処理.SelectedIndex)
            strSQL = strSQL & ", 右外角の大きさ = " & CStr(msng右外角の大きさ)
            strSQL = strSQL & ", 右内角処理 = " & CStr(cbo右内角処理.SelectedIndex)
            strSQL = strSQL & ", 右内角の大きさ = " & CStr(msng右内角の大きさ)
            strSQL = strSQL & ", ゴム巻左角処理 = " & CStr(cboゴム巻左角処理.SelectedIndex)
            strSQL = strSQL & ", ゴム巻左角の大きさ = " & CStr(msngゴム巻左角の大きさ)
            strSQL = strSQL & ", ゴム巻右角処理 = " & CStr(cboゴム巻右角処理.SelectedIndex)
            strSQL = strSQL & ", ゴム巻右角の大きさ = " & CStr(msngゴム巻右角の大きさ)
            strSQL = strSQL & ", 左開先奥角処理 = " & CStr(cbo左開先奥角処理.SelectedIndex)
            strSQL = strSQL & ", 左開先奥角の大きさ = " & CStr(msng左開先奥角の大きさ)
            strSQL = strSQL & ", 左二段目開先手前角処理 = " & CStr(cbo左二段目開先手前角処理.SelectedIndex)
            strSQL = strSQL & ", 左二段目開先手前角の大きさ = " & CStr(msng左二段目開先手前角の大きさ)
            strSQL = strSQL & ", 左二段目開先奥角処理 = " & CStr(cbo左二段目開先奥角処理.SelectedIndex)
            strSQL = strSQL & ", 左二段目開先奥角の大きさ = " & CStr(msng左二段目開先奥角の大きさ)
            strSQL = strSQL & ", 中央左角処理 = " & CStr(cbo中央左角処理.SelectedIndex)
            strSQL = strSQL & ", 中央左角の大きさ = " & CStr(msng中央左角の大きさ)
            strSQL = strSQL & ", 右開先奥角処理 = " & CStr(cbo右開先奥角処理.SelectedIndex)
            strSQL = strSQL & ", 右開先奥角の大きさ = " & CStr(msng右開先奥角の大きさ)
            strSQL = strSQL & ", 右二段目開先手前角処理 = " & CStr(cbo右二段目開先手前角処理.SelectedIndex)
            strSQL = strSQL & ", 右二段目開先手前角の大きさ = " & CStr(msng右二段目開先手前角の大きさ)
            strSQL = strSQL & ", 右二段目開先奥角処理 = " & CStr(cbo右二段目開先奥角処理.SelectedIndex)
            strSQL = strSQL & ", 右二段目開先奥角の大きさ = " & CStr(msng右二段目開先奥角の大きさ)
            strSQL = strSQL & ", 中央右角処理 = " & CStr(cbo中央右角処理.SelectedIndex)
            strSQL = strSQL & ", 中央右角の大きさ = " & CStr(msng中央右角の大きさ)
            ' Uses the same 図形番号 as データ読込, so the update targets the row that was loaded.
            strSQL = strSQL & " WHERE 図形番号 = " & CStr(gstu選択データ.lng図形番号) & ";"
            Dim cmd As New OleDbCommand(strSQL, Connection)

            cmd.ExecuteNonQuery()
            Connection.Close()
        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Enter steps through the fields. In a size box, Enter first commits the value through テキスト更新.
    ''' If the whole text is already selected, Enter moves on through タブ管理; otherwise it selects the
    ''' text. An empty box moves on at once, since both lengths are 0. In a combo, Enter moves on
    ''' straight away.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt左外角の大きさ.KeyPress, cbo中央左角処理.KeyPress, txt左内角の大きさ.KeyPress, txt左開先奥角の大きさ.KeyPress, txt左二段目開先手前角の大きさ.KeyPress, txt左二段目開先奥角の大きさ.KeyPress, txt中央左角の大きさ.KeyPress, txtゴム巻右角の大きさ.KeyPress, txt右外角の大きさ.KeyPress, txt右内角の大きさ.KeyPress, txt右開先奥角の大きさ.KeyPress, txt右二段目開先手前角の大きさ.KeyPress, txt右二段目開先奥角の大きさ.KeyPress, txt中央右角の大きさ.KeyPress, cbo左外角処理.KeyPress, cbo左内角処理.KeyPress, cbo左開先奥角処理.KeyPress, cbo左二段目開先手前角処理.KeyPress, cbo左二段目開先奥角処理.KeyPress, cboゴム巻右角処理.KeyPress, cbo右外角処理.KeyPress, cbo右内角処理.KeyPress, cbo右開先奥角処理.KeyPress, cbo右二段目開先手前角処理.KeyPress, cbo右二段目開先奥角処理.KeyPress, cbo中央右角処理.KeyPress, cboゴム巻左角処理.KeyPress, txtゴム巻左角の大きさ.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then '［Enter］キーが押されたとき
            If TypeOf sender Is TextBox Then
                With CType(sender, TextBox)
                    Call テキスト更新(sender)
                    If .SelectionLength = Len(.Text) Then
                        Call タブ管理(sender)
                    Else
                        .SelectionStart = 0
                        .SelectionLength = Len(.Text)
                    End If
                End With
            Else
                Call タブ管理(sender)
            End If

            ' Marks Enter as handled so it is not passed on to the control as a typed character.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Entering a size box by keyboard selects its whole text, so typing replaces the value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左外角の大きさ.Enter, txt左内角の大きさ.Enter, txt左開先奥角の大きさ.Enter, txt左二段目開先手前角の大きさ.Enter, txt左二段目開先奥角の大きさ.Enter, txt中央左角の大きさ.Enter, txtゴム巻右角の大きさ.Enter, txt右外角の大きさ.Enter, txt右内角の大きさ.Enter, txt右開先奥角の大きさ.Enter, txt右二段目開先手前角の大きさ.Enter, txt右二段目開先奥角の大きさ.Enter, txt中央右角の大きさ.Enter, txtゴム巻左角の大きさ.Enter
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Selects all only on the first click into a box. Later clicks while mstrTarget still names
    ''' the box leave the caret where the user clicked. テキスト_Leave clears the name, so returning to
    ''' the box selects all again.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt左外角の大きさ.MouseDown, txt左内角の大きさ.MouseDown, txt左開先奥角の大きさ.MouseDown, txt左二段目開先手前角の大きさ.MouseDown, txt左二段目開先奥角の大きさ.MouseDown, txt中央左角の大きさ.MouseDown, txtゴム巻右角の大きさ.MouseDown, txt右外角の大きさ.MouseDown, txt右内角の大きさ.MouseDown, txt右開先奥角の大きさ.MouseDown, txt右二段目開先手前角の大きさ.MouseDown, txt右二段目開先奥角の大きさ.MouseDown, txt中央右角の大きさ.MouseDown, txtゴム巻左角の大きさ.MouseDown
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        If mstrTarget = txt.Name Then
        Else
            mstrTarget = txt.Name
            txt.SelectAll()
        End If
    End Sub

    Private Sub テキスト_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左外角の大きさ.Leave, txt左内角の大きさ.Leave, txt左開先奥角の大きさ.Leave, txt左二段目開先手前角の大きさ.Leave, txt左二段目開先奥角の大きさ.Leave, txt中央左角の大きさ.Leave, txtゴム巻右角の大きさ.Leave, txt右外角の大きさ.Leave, txt右内角の大きさ.Leave, txt右開先奥角の大きさ.Leave, txt右二段目開先手前角の大きさ.Leave, txt右二段目開先奥角の大きさ.Leave, txt中央右角の大きさ.Leave, txtゴム巻左角の大きさ.Leave
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        If mstrTarget = txt.Name Then
            mstrTarget = ""
        End If
    End Sub

    ''' <summary>
    ''' Raised both by typing and by the program's own text writes, including loading and the
    ''' reformat in テキスト更新.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt左外角の大きさ.TextChanged, txt左内角の大きさ.TextChanged, txt左開先奥角の大きさ.TextChanged, txt左二段目開先手前角の大きさ.TextChanged, txt左二段目開先奥角の大きさ.TextChanged, txt中央左角の大きさ.TextChanged, txtゴム巻右角の大きさ.TextChanged, txt右外角の大きさ.TextChanged, txt右内角の大きさ.TextChanged, txt右開先奥角の大きさ.TextChanged, txt右二段目開先手前角の大きさ.TextChanged, txt右二段目開先奥角の大きさ.TextChanged, txt中央右角の大きさ.TextChanged, txtゴム巻左角の大きさ.TextChanged
        '編集した場合の処理
        mbln編集中 = True
    End Sub

    ''' <summary>
    ''' Runs when focus leaves a size box, so an edited value reaches its msng field before another
    ''' control, including btn戻る, takes focus.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt左外角の大きさ.Validating, txt左内角の大きさ.Validating, txt左開先奥角の大きさ.Validating, txt左二段目開先手前角の大きさ.Validating, txt左二段目開先奥角の大きさ.Validating, txt中央左角の大きさ.Validating, txtゴム巻右角の大きさ.Validating, txt右外角の大きさ.Validating, txt右内角の大きさ.Validating, txt右開先奥角の大きさ.Validating, txt右二段目開先手前角の大きさ.Validating, txt右二段目開先奥角の大きさ.Validating, txt中央右角の大きさ.Validating, txtゴム巻左角の大きさ.Validating
        Call テキスト更新(sender)
    End Sub

    ''' <summary>
    ''' Turns a size box's text into its msng field. It starts from the current field value and
    ''' replaces it only when the text is numeric, clamped to 0 through 9999.999. It then writes the
    ''' formatted value back into the box and stores it. For example, 12345 becomes 9999.999, -2
    ''' becomes 0, 3.50 becomes 3.5, and abc restores the previous value. Nothing happens unless
    ''' mbln編集中 is set.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim txt As TextBox
        Dim strName As String
        Dim sng As Single
        txt = CType(sender, TextBox)
        If mbln編集中 = True Then
            strName = txt.Name
            ' Any name not listed falls to 中央右角, so a new size box needs its own case here and in
            ' the Select below.
            Select Case txt.Name
                Case "txtゴム巻左角の大きさ"
                    sng = msngゴム巻左角の大きさ
                Case "txt左外角の大きさ"
                    sng = msng左外角の大きさ
                Case "txt左内角の大きさ"
                    sng = msng左内角の大きさ
                Case "txt左開先奥角の大きさ"
                    sng = msng左開先奥角の大きさ
                Case "txt左二段目開先手前角の大きさ"
                    sng = msng左二段目開先手前角の大きさ
                Case "txt左二段目開先奥角の大きさ"
                    sng = msng左二段目開先奥角の大きさ
                Case "txt中央左角の大きさ"
                    sng = msng中央左角の大きさ
                Case "txtゴム巻右角の大きさ"
                    sng = msngゴム巻右角の大きさ
                Case "txt右外角の大きさ"
                    sng = msng右外角の大きさ
                Case "txt右内角の大きさ"
                    sng = msng右内角の大きさ
                Case "txt右開先奥角の大きさ"
                    sng = msng右開先奥角の大きさ
                Case "txt右二段目開先手前角の大きさ"
                    sng = msng右二段目開先手前角の大きさ
                Case "txt右二段目開先奥角の大きさ"
                    sng = msng右二段目開先奥角の大きさ
                Case Else
                    sng = msng中央右角の大きさ
            End Select
            If IsNumeric(txt.Text) = True Then
                ' With Option Strict Off the text is compared as a number. The upper bound is
                ' tested first, then negatives are raised to 0.
                If txt.Text > 9999.999F Then
                    sng = 9999.999F
                ElseIf txt.Text < 0 Then
                    sng = 0
                Else
                    sng = CSng(txt.Text)
                End If
            End If
            ' Non-numeric text is replaced here by the kept value, so the box shows a number after
            ' every commit.
            txt.Text = sng.ToString("0.####")

            Select Case txt.Name
                Case "txtゴム巻左角の大きさ"
                    msngゴム巻左角の大きさ = sng
                Case "txt左外角の大きさ"
                    msng左外角の大きさ = sng
                Case "txt左内角の大きさ"
                    msng左内角の大きさ = sng
                Case "txt左開先奥角の大きさ"
                    msng左開先奥角の大きさ = sng
                Case "txt左二段目開先手前角の大きさ"
                    msng左二段目開先手前角の大きさ = sng
                Case "txt左二段目開先奥角の大きさ"
                    msng左二段目開先奥角の大きさ = sng
                Case "txt中央左角の大きさ"
                    msng中央左角の大きさ = sng
                Case "txtゴム巻右角の大きさ"
                    msngゴム巻右角の大きさ = sng
                Case "txt右外角の大きさ"
                    msng右外角の大きさ = sng
                Case "txt右内角の大きさ"
                    msng右内角の大きさ = sng
                Case "txt右開先奥角の大きさ"
                    msng右開先奥角の大きさ = sng
                Case "txt右二段目開先手前角の大きさ"
                    msng右二段目開先手前角の大きさ = sng
                Case "txt右二段目開先奥角の大きさ"
                    msng右二段目開先奥角の大きさ = sng
                Case Else
                    msng中央右角の大きさ = sng
            End Select
            ' Cleared after the write above, because that write raises TextChanged and would
            ' otherwise leave the flag set.
            mbln編集中 = False
        End If
    End Sub

    ''' <summary>
    ''' Moves focus from sender to the next usable control in a fixed order. The order runs down the
    ''' left side (ゴム巻, 外, 内, 開先奥, 二段目手前, 二段目奥, 中央), then the right side in the same order, then
    ''' back to the left. A combo goes to its own size box when that box can take focus, otherwise
    ''' to the next combo that can. The last target in each chain is focused without a CanFocus
    ''' test.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cboゴム巻左角処理 Then
            If txtゴム巻左角の大きさ.CanFocus Then
                txtゴム巻左角の大きさ.Focus()
            ElseIf cbo左外角処理.CanFocus Then
                cbo左外角処理.Focus()
            ElseIf cbo左内角処理.CanFocus Then
                cbo左内角処理.Focus()
            Else
                ' ゴム巻右角 shares ゴム巻左角's enable rule, so it is enabled whenever this combo is.
                cboゴム巻右角処理.Focus()
            End If
        ElseIf sender Is txtゴム巻左角の大きさ Then
            If cbo左外角処理.CanFocus Then
                cbo左外角処理.Focus()
            ElseIf cbo左内角処理.CanFocus Then
                cbo左内角処理.Focus()
            Else
                cboゴム巻右角処理.Focus()
            End If
        ElseIf sender Is cbo左外角処理 Then
            If txt左外角の大きさ.CanFocus Then
                txt左外角の大きさ.Focus()
            ElseIf cbo左内角処理.CanFocus Then
                cbo左内角処理.Focus()
            ElseIf cboゴム巻右角処理.CanFocus Then
                cboゴム巻右角処理.Focus()
            Else
                cbo右外角処理.Focus()
            End If
        ElseIf sender Is txt左外角の大きさ Then
            If cbo左内角処理.CanFocus Then
                cbo左内角処理.Focus()
            ElseIf cboゴム巻右角処理.CanFocus Then
                cboゴム巻右角処理.Focus()
            Else
                cbo右外角処理.Focus()
            End If
        ElseIf sender Is cbo左内角処理 Then
            If txt左内角の大きさ.CanFocus Then
                txt左内角の大きさ.Focus()
            ElseIf cbo左開先奥角処理.CanFocus Then
                cbo左開先奥角処理.Focus()
            ElseIf cboゴム巻右角処理.CanFocus Then
                cboゴム巻右角処理.Focus()
            Else
                ' If neither of the above can take focus, 右外角 is the target. データ読込 enables at
                ' least one of ゴム巻右角 and 右外角.
                cbo右外角処理.Focus()
            End If
        ElseIf sender Is txt左内角の大きさ Then
            If cbo左開先奥角処理.CanFocus Then
                cbo左開先奥角処理.Focus()
            ElseIf cboゴム巻右角処理.CanFocus Then
                cboゴム巻右角処理.Focus()
            Else
                cbo右外角処理.Focus()
            End If
        ElseIf sender Is cbo左開先奥角処理 Then
            If txt左開先奥角の大きさ.CanFocus Then
                txt左開先奥角の大きさ.Focus()
            ElseIf cbo左二段目開先手前角処理.CanFocus Then
                cbo左二段目開先手前角処理.Focus()
            Else
                cbo中央左角処理.Focus()
            End If
        ElseIf sender Is txt左開先奥角の大きさ Then
            If cbo左二段目開先手前角処理.CanFocus Then
                cbo左二段目開先手前角処理.Focus()
            Else
                cbo中央左角処理.Focus()
            End If
        ElseIf sender Is cbo左二段目開先手前角処理 Then
            If txt左二段目開先手前角の大きさ.CanFocus Then
                txt左二段目開先手前角の大きさ.Focus()
            Else
                cbo左二段目開先奥角処理.Focus()
            End If
        ElseIf sender Is txt左二段目開先手前角の大きさ Then
            ' No test is needed here, because 左二段目開先奥角 is enabled exactly when 左二段目開先手前角 is.
            cbo左二段目開先奥角処理.Focus()
        ElseIf sender Is cbo左二段目開先奥角処理 Then
            If txt左二段目開先奥角の大きさ.CanFocus Then
                txt左二段目開先奥角の大きさ.Focus()
            Else
                cbo中央左角処理.Focus()
            End If
        ElseIf sender Is txt左二段目開先奥角の大きさ Then
            cbo中央左角処理.Focus()
        ElseIf sender Is cbo中央左角処理 Then
            If txt中央左角の大きさ.CanFocus Then
                txt中央左角の大きさ.Focus()
            ElseIf cboゴム巻右角処理.CanFocus Then
                cboゴム巻右角処理.Focus()
            Else
                cbo右外角処理.Focus()
            End If
        ElseIf sender Is txt中央左角の大きさ Then
            If cboゴム巻右角処理.CanFocus Then
                cboゴム巻右角処理.Focus()
            Else
                cbo右外角処理.Focus()
            End If
        ElseIf sender Is cboゴム巻右角処理 Then
            If txtゴム巻右角の大きさ.CanFocus Then
                txtゴム巻右角の大きさ.Focus()
            ElseIf cbo右外角処理.CanFocus Then
                cbo右外角処理.Focus()
            Else
                ' 右内角 is not tested. Focus does not move when the target cannot take focus.
                cbo右内角処理.Focus()
            End If
        ElseIf sender Is txtゴム巻右角の大きさ Then
            If cbo右外角処理.CanFocus Then
                cbo右外角処理.Focus()
            Else
                cbo右内角処理.Focus()
            End If
        ElseIf sender Is cbo右外角処理 Then
            If txt右外角の大きさ.CanFocus Then
                txt右外角の大きさ.Focus()
            ElseIf cbo右内角処理.CanFocus Then
                cbo右内角処理.Focus()
            ElseIf cboゴム巻左角処理.CanFocus Then
                cboゴム巻左角処理.Focus()
            Else
                cbo左外角処理.Focus()
            End If
        ElseIf sender Is txt右外角の大きさ Then
            If cbo右内角処理.CanFocus Then
                cbo右内角処理.Focus()
            ElseIf cboゴム巻左角処理.CanFocus Then
                cboゴム巻左角処理.Focus()
            Else
                cbo左外角処理.Focus()
            End If
        ElseIf sender Is cbo右内角処理 Then
            If txt右内角の大きさ.CanFocus Then
                txt右内角の大きさ.Focus()
            ElseIf cbo右開先奥角処理.CanFocus Then
                cbo右開先奥角処理.Focus()
            ElseIf cboゴム巻左角処理.CanFocus Then
                cboゴム巻左角処理.Focus()
            Else
                cbo左外角処理.Focus()
            End If
        ElseIf sender Is txt右内角の大きさ Then
            If cbo右開先奥角処理.CanFocus Then
                cbo右開先奥角処理.Focus()
            ElseIf cboゴム巻左角処理.CanFocus Then
                cboゴム巻左角処理.Focus()
            Else
                cbo左外角処理.Focus()
            End If
        ElseIf sender Is cbo右開先奥角処理 Then
            If txt右開先奥角の大きさ.CanFocus Then
                txt右開先奥角の大きさ.Focus()
            ElseIf cbo右二段目開先手前角処理.CanFocus Then
                cbo右二段目開先手前角処理.Focus()
            Else
                cbo中央右角処理.Focus()
            End If
        ElseIf sender Is txt右開先奥角の大きさ Then
            If cbo右二段目開先手前角処理.CanFocus Then
                cbo右二段目開先手前角処理.Focus()
            Else
                cbo中央右角処理.Focus()
            End If
        ElseIf sender Is cbo右二段目開先手前角処理 Then
            If txt右二段目開先手前角の大きさ.CanFocus Then
                txt右二段目開先手前角の大きさ.Focus()
            Else
                cbo右二段目開先奥角処理.Focus()
            End If
        ElseIf sender Is txt右二段目開先手前角の大きさ Then
            cbo右二段目開先奥角処理.Focus()
        ElseIf sender Is cbo右二段目開先奥角処理 Then
            If txt右二段目開先奥角の大きさ.CanFocus Then
                txt右二段目開先奥角の大きさ.Focus()
            Else
                cbo中央右角処理.Focus()
            End If
        ElseIf sender Is txt右二段目開先奥角の大きさ Then
            cbo中央右角処理.Focus()
        ElseIf sender Is cbo中央右角処理 Then
            If txt中央右角の大きさ.CanFocus Then
                txt中央右角の大きさ.Focus()
            ElseIf cboゴム巻左角処理.CanFocus Then
                cboゴム巻左角処理.Focus()
            Else
                cbo左外角処理.Focus()
            End If
        ElseIf sender Is txt中央右角の大きさ Then
            If cboゴム巻左角処理.CanFocus Then
                cboゴム巻左角処理.Focus()
            Else
                cbo左外角処理.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any treatment change re-runs 状態変更 so the matching size box follows the new choice; for
    ''' example, choosing 無し disables it. The call is skipped while データ読込 is filling the combos.
    ''' </summary>
    Private Sub 変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboゴム巻左角処理.SelectedIndexChanged, cbo中央左角処理.SelectedIndexChanged, cbo左外角処理.SelectedIndexChanged, cbo左内角処理.SelectedIndexChanged, cbo左開先奥角処理.SelectedIndexChanged, cbo左二段目開先手前角処理.SelectedIndexChanged, cbo左二段目開先奥角処理.SelectedIndexChanged, cboゴム巻右角処理.SelectedIndexChanged, cbo右外角処理.SelectedIndexChanged, cbo右内角処理.SelectedIndexChanged, cbo右開先奥角処理.SelectedIndexChanged, cbo右二段目開先手前角処理.SelectedIndexChanged, cbo右二段目開先奥角処理.SelectedIndexChanged, cbo中央右角処理.SelectedIndexChanged
        If mblnイベント停止 = False Then
            Call 状態変更()
        End If
    End Sub

    ''' <summary>
    ''' Saves and returns. The edited values are written first, then a new frmロール is shown and this
    ''' form is closed. Clicking the button normally moves focus to it, which raises Validating on
    ''' an edited size box first, so that value reaches its field before データ書込 runs.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim btn As Button
        btn = CType(sender, Button)

        ' The wait cursor stays on while the UPDATE runs.
        Me.Cursor = Cursors.WaitCursor
        Call データ書込()

        Dim frmBody As New frmロール
        frmBody.Show()
        Me.Close()

    End Sub

End Class
