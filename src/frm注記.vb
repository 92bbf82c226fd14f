' Loads the annotation settings of the currently selected figure from an OLE DB database and shows
' them in check boxes, text boxes, unit combos and a grid of extra text rows, enabling only the
' inputs whose "use" box is ticked. On Load, frmLoad fills the fixed combo lists and builds the
' precision-table list from TM_図形 rows of kind 5. It then calls データ読込(False), which reads the
' figure's TM_注記 row and binds the TM_注記その他 grid, and finally calls 状態変更. The order matters
' because データ読込 sets SelectedIndex values straight from stored integers and searches mlng精度表図形番号,
' so the lists and that array must exist first. データ読込(True) instead deletes the figure's extra
' rows and takes the settings from the row with figure number 0.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid

Partial Public Class frm注記
	Inherits System.Windows.Forms.Form

#Region "コントロールの宣言"
#End Region
	
#Region "自作メソッド"
	'------------------------------------------------------------------------------------------------
	'　機能：使用するコントロールの状態を変更する  [呼び出し元] cmd共通ボタン
	'　説明：使用するコントロールのみ使用状態とする
	'　備考：
	'------------------------------------------------------------------------------------------------
	Private Sub 状態変更()
		' blnEnable is reused for each control group and recomputed from that group's own check
		' box before it is applied.
		Dim blnEnable As Boolean
		
		'各角部
		If chk各角部使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		lbl角部.Enabled = blnEnable
		txt角部.Enabled = blnEnable
		
		'各隅部
		If chk各隅部使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		lbl隅部.Enabled = blnEnable
		txt隅部.Enabled = blnEnable
		
		'その他
		Dim vntColor As System.Drawing.Color
		If chkその他使用.Checked Then
			blnEnable = True
			vntColor = System.Drawing.Color.Black
		Else
			blnEnable = False
			vntColor = System.Drawing.Color.DarkGray
		End If
		
		tdbg注記その他.Enabled = blnEnable
		' Columns 3 to 5 (row-number check, left text, right text) get black or dark gray heading
		' and cell text, so their color follows the grid's enabled state.
		With tdbg注記その他.Splits(0)
			.DisplayColumns(3).HeadingStyle.ForeColor = vntColor
			.DisplayColumns(4).HeadingStyle.ForeColor = vntColor
			.DisplayColumns(5).HeadingStyle.ForeColor = vntColor
			.DisplayColumns(3).Style.ForeColor = vntColor
			.DisplayColumns(4).Style.ForeColor = vntColor
			.DisplayColumns(5).Style.ForeColor = vntColor
		End With
		
		' Delete, move up and move down need at least one row to act on, so they turn off at
		' RowCount 0 as well as when その他 is unticked.
		If chkその他使用.Checked And tdbg注記その他.RowCount > 0 Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		btn削除.Enabled = blnEnable
		btn上移動.Enabled = blnEnable
		btn下移動.Enabled = blnEnable
		
		' Insert and copy are allowed only with 1 to 29 rows, so adding one can never pass 30; at
		' 30 rows both turn off.
		If chkその他使用.Checked And tdbg注記その他.RowCount > 0 And tdbg注記その他.RowCount < 30 Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		btn挿入.Enabled = blnEnable
		btnコピー.Enabled = blnEnable
		
		' The 30-row cap also stops new rows being typed at the grid's bottom, and it applies
		' whether or not その他 is ticked.
		If tdbg注記その他.RowCount >= 30 Then
			tdbg注記その他.AllowAddNew = False
		Else
			tdbg注記その他.AllowAddNew = True
		End If
		
		'芯金
		If chk芯金使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		txt芯金.Enabled = blnEnable
		cbo芯金単位.Enabled = blnEnable
		
		'ゴム
		If chkゴム使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		txtゴム.Enabled = blnEnable
		cboゴム単位.Enabled = blnEnable
		
		'総重量
		If chk総重量使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		txt総重量.Enabled = blnEnable
		cbo総重量単位.Enabled = blnEnable
		
		'慣性モーメント
		If chk慣性モーメント使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		txt慣性モーメント.Enabled = blnEnable
		cbo慣性モーメント単位.Enabled = blnEnable
		
		'パイプヤング率
		If chkパイプヤング率使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		txtパイプヤング率.Enabled = blnEnable
		cboパイプヤング率単位.Enabled = blnEnable
		' The inner-tube check box can only be changed while the pipe Young's modulus is in use.
		chk内筒ヤング率使用.Enabled = blnEnable
		
		'内筒ヤング率
		If chkパイプヤング率使用.Checked And chk内筒ヤング率使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		txt内筒ヤング率.Enabled = blnEnable
		cbo内筒ヤング率単位.Enabled = blnEnable
		
		'たわみ量
		If chkたわみ量使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		lbl荷重.Enabled = blnEnable
		txt荷重.Enabled = blnEnable
		cbo荷重単位.Enabled = blnEnable
		lbl荷重付加.Enabled = blnEnable
		grp荷重幅指定.Enabled = blnEnable
		lbl等分布荷重.Enabled = blnEnable
		chkWベンド使用.Enabled = blnEnable
		txtたわみ量.Enabled = blnEnable
		cboたわみ量単位.Enabled = blnEnable
		
		' The load width is entered only for the second radio button, which データ読込 selects when the
		' stored 荷重幅指定 is False.
		If chkたわみ量使用.Checked And rdo荷重幅指定_2.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		lbl荷重幅.Enabled = blnEnable
		txt荷重幅.Enabled = blnEnable
		
		' The unit combo moves beside the center deflection box when W bend is ticked, otherwise
		' beside the deflection box; this does not depend on chkたわみ量使用.
		If chkWベンド使用.Checked Then
			cboたわみ量単位.Top = txt中央部たわみ量.Top
		Else
			cboたわみ量単位.Top = txtたわみ量.Top
		End If
		
		If chkたわみ量使用.Checked And chkWベンド使用.Checked Then
			blnEnable = True
		Else
			blnEnable = False
		End If
		
		lblたわみ量.Enabled = blnEnable
		lbl中央部たわみ量.Enabled = blnEnable
		txt中央部たわみ量.Enabled = blnEnable
		lbl全体たわみ量.Enabled = blnEnable
		lbl全体たわみ量_h.Enabled = blnEnable
		' Shows the absolute difference of the stored fields, not of the text boxes, e.g. 12.5 and
		' 20 give 7.5.
		lbl全体たわみ量_h.Text = Math.Abs(msngたわみ量 - msng中央部たわみ量).ToString("0.####")
		
		'精度表
		If cbo精度表番号.SelectedIndex = 0 Then
			blnEnable = False
		Else
			blnEnable = True
		End If
		
		lbl位置関係.Enabled = blnEnable
		cbo位置関係.Enabled = blnEnable
		lbl図間距離.Enabled = blnEnable
		txt図間距離.Enabled = blnEnable
		
	End Sub
	
	'------------------------------------------------------------------------------------------------
	'　機能：フォームをロードする  [呼び出し元] VB
	'　説明：フォームをロードする
	'　備考：
	'------------------------------------------------------------------------------------------------
	Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' F1 on the form opens the help file in the startup folder at topic id 101010.
		Dim hpvヘルプ As System.Windows.Forms.HelpProvider = New System.Windows.Forms.HelpProvider
		Dim ds As DataSet = New DataSet
		Dim ad As OleDbDataAdapter = New OleDbDataAdapter
		Dim i As Integer
		Dim drv As DataRowView
		Dim dv As DataView = New DataView
		
		'ヘルプ
		hpvヘルプ.HelpNamespace = Application.StartupPath & "\kurara.chm"
		hpvヘルプ.SetHelpNavigator(Me, Windows.Forms.HelpNavigator.TopicId)
		hpvヘルプ.SetHelpKeyword(Me, CStr(101010))
		
		'基準点
		With cbo基準点1.Items
			' Item order is the stored code: データ読込 assigns SelectedIndex directly from the
			' database column, so index n means the value n.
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
		
		'芯金単位
		With cbo芯金単位.Items
			.Add("gf")
			.Add("kgf")
			.Add("tf")
			.Add("N")
		End With
		
		'ゴム単位
		With cboゴム単位.Items
			.Add("gf")
			.Add("kgf")
			.Add("tf")
			.Add("N")
		End With
		
		'総重量単位
		With cbo総重量単位.Items
			.Add("gf")
			.Add("kgf")
			.Add("tf")
			.Add("N")
		End With
		
		'慣性モーメント単位
		With cbo慣性モーメント単位.Items
			.Add("kgf･cm2(GD2)")
			.Add("kgf･m2(GD2)")
			.Add("kg･cm2(J)")
			.Add("kg･m2(J)")
		End With
		
		'パイプヤング率単位
		With cboパイプヤング率単位.Items
			.Add("kgf/mm2")
			.Add("tf/mm2")
			.Add("GPa")
		End With
		
		'内筒ヤング率単位
		With cbo内筒ヤング率単位.Items
			.Add("kgf/mm2")
			.Add("tf/mm2")
			.Add("GPa")
		End With
		
		'荷重単位
		With cbo荷重単位.Items
			.Add("kgf")
			.Add("tf")
		End With
		
		'たわみ量単位
		With cboたわみ量単位.Items
			.Add("μm")
			.Add("mm")
		End With
		
		'精度表番号 無し
		cbo精度表番号.Items.Add("無し")
		'精度表番号
		
		Connection.ConnectionString = gstr接続文字列
		
		'線番号取得
		ad = New OleDbDataAdapter("SELECT TM_図形.*, TS_図形種類.種類名 FROM TM_図形 LEFT JOIN TS_図形種類 ON TM_図形.種類 = TS_図形種類.種類 WHERE TM_図形.種類 = " & CStr(5) & ";", Connection)
		
		' The query returns every figure of kind 5 with its kind name, loaded into a table named
		' TM_図形種類.
		ad.Fill(ds, "TM_図形種類")
		dv.Table = ds.Tables("TM_図形種類")
		' Sorting by figure number keeps the combo items and the array below in the same order.
		dv.Sort = "図形番号"
		
		mint精度表図形数 = dv.Count
		
		If dv.Count > 0 Then
			' The array has dv.Count + 1 slots: slot 0 stays 0 for "無し" and slot i + 1 holds the
			' figure number of combo item i + 1, e.g. three figures fill indices 1 to 3.
			ReDim mlng精度表図形番号(0 To dv.Count)
			For i = 0 To dv.Count - 1
				drv = dv.Item(i)
				mlng精度表図形番号(i + 1) = drv("図形番号")
				cbo精度表番号.Items.Add(drv("図形番号") & " " & drv("種類名") & " " & drv("図形名"))
			Next 
		End If
		
		'位置関係
		With cbo位置関係.Items
			.Add("右")
			.Add("下")
			.Add("左")
			.Add("上")
		End With
		
		'注記文字
		mstrTarget = ""
		
		' The header shows the figure chosen elsewhere in the program through the global
		' selection.
		lbl番号_h.Text = CStr(gstu選択データ.lng図形番号)
		lbl図形名_h.Text = gstu選択データ.str図形名
		
		データ読込(False)
		
		状態変更()
		
		' Cleared last, after every control has been filled, so the form starts in the not-edited
		' state.
		mbln編集中 = False
		
		Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	'------------------------------------------------------------------------------------------------
	'　機能：データベースから情報を読み込む  [呼び出し元] frmLoad cmd初期化
	'　説明：データベースからグリッドの各項目へ情報を持ってくる
	'　備考：
	'------------------------------------------------------------------------------------------------
	Private Sub データ読込(ByVal bln初期化 As Boolean)
		Dim ds As DataSet = New DataSet
		Dim ad As OleDbDataAdapter = New OleDbDataAdapter
		Dim str As String
		Dim dv As DataView = New DataView
		Dim drv As DataRowView
		Dim i As Integer
		Dim cmd As OleDbCommand
		
		' Set for the whole load and cleared at the end; on error the Catch ends the application,
		' so the reset is skipped only then.
		mblnイベント停止 = True
		
		Try
			' Initializing deletes the figure's extra rows in the database at once and uses the
			' figure 0 row as the template; the figure's own TM_注記 row is not changed here.
			If bln初期化 Then
				Connection.Open()
				cmd = New OleDbCommand("DELETE * FROM [TM_注記その他] WHERE [図形番号] = " & gstu選択データ.lng図形番号 & ";", Connection)
				cmd.ExecuteNonQuery()
				Connection.Close()
				
				str = "SELECT * FROM TM_注記 WHERE 図形番号 = 0"
			Else
				str = "SELECT * FROM TM_注記 WHERE 図形番号 = " & gstu選択データ.lng図形番号
			End If
			
			ad = New OleDbDataAdapter(str, Connection)
			ad.Fill(ds, "TM_注記")
			
			dv.Table = ds.Tables("TM_注記")
			' Reads the first row only; if no row exists, the exception goes to the Catch, which
			' shows the message and ends the program.
			drv = dv.Item(0)
			
			msng縮尺 = drv("縮尺")
			msng角部 = drv("角部")
			msng隅部 = drv("隅部")
			mdbl芯金 = drv("芯金")
			mdblゴム = drv("ゴム")
			mdbl総重量 = drv("総重量")
			mdbl慣性モーメント = drv("慣性モーメント")
			mdblパイプヤング率 = drv("パイプヤング率")
			mdbl内筒ヤング率 = drv("内筒ヤング率")
			mdbl荷重 = drv("荷重")
			msng荷重幅 = drv("荷重幅")
			msngたわみ量 = drv("たわみ量")
			msng中央部たわみ量 = drv("中央部たわみ量")
			msng文字サイズ = drv("文字サイズ")
			msng文字オフセット = drv("文字オフセット")
			msng図間距離 = drv("図間距離")
			
			' Each SelectedIndex comes from a stored integer and must fall inside the list built
			' in frmLoad.
			cbo基準点1.SelectedIndex = drv("基準点1")
			
			txt文字サイズ.Text = msng文字サイズ.ToString("0.####")
			txt文字オフセット.Text = msng文字オフセット.ToString("0.####")
			txt縮尺.Text = msng縮尺.ToString("0.####")
			
			chk左右対称使用.Checked = drv("左右対称使用")
			
			chk各角部使用.Checked = drv("各角部使用")
			txt角部.Text = msng角部.ToString("0.####")
			
			chk各隅部使用.Checked = drv("各隅部使用")
			txt隅部.Text = msng隅部.ToString("0.####")
			
			chkその他使用.Checked = drv("その他使用")
			
			chk芯金使用.Checked = drv("芯金使用")
			txt芯金.Text = mdbl芯金.ToString("0.####")
			cbo芯金単位.SelectedIndex = drv("芯金単位")
			
			chkゴム使用.Checked = drv("ゴム使用")
			txtゴム.Text = mdblゴム.ToString("0.####")
			cboゴム単位.SelectedIndex = drv("ゴム単位")
			
			chk総重量使用.Checked = drv("総重量使用")
			txt総重量.Text = mdbl総重量.ToString("0.####")
			cbo総重量単位.SelectedIndex = drv("総重量単位")
			
			chk慣性モーメント使用.Checked = drv("慣性モーメント使用")
			txt慣性モーメント.Text = mdbl慣性モーメント.ToString("0.####")
			cbo慣性モーメント単位.SelectedIndex = drv("慣性モーメント単位")
			
			chkパイプヤング率使用.Checked = drv("パイプヤング率使用")
			txtパイプヤング率.Text = mdblパイプヤング率.ToString("0.####")
			cboパイプヤング率単位.SelectedIndex = drv("パイプヤング率単位")
			chk内筒ヤング率使用.Checked = drv("内筒ヤング率使用")
			txt内筒ヤング率.Text = mdbl内筒ヤング率.ToString("0.####")
			cbo内筒ヤング率単位.SelectedIndex = drv("内筒ヤング率単位")
			
			chkたわみ量使用.Checked = drv("たわみ量使用")
			txt荷重.Text = mdbl荷重.ToString("0.####")
			cbo荷重単位.SelectedIndex = drv("荷重単位")
			
			' True selects the first radio button and False the second, the one that enables the
			' load width.
			If drv("荷重幅指定") = True Then
				rdo荷重幅指定_1.Checked = True
			Else
				rdo荷重幅指定_2.Checked = True
			End If
			
			txt荷重幅.Text = msng荷重幅.ToString("0.####")
			chkWベンド使用.Checked = drv("Wベンド使用")
			txtたわみ量.Text = msngたわみ量.ToString("0.####")
			cboたわみ量単位.SelectedIndex = drv("たわみ量単位")
			
			txt中央部たわみ量.Text = msng中央部たわみ量.ToString("0.####")
			
			'精度表番号
			cbo精度表番号.SelectedIndex = 0
			' Searches slots 0 to mint精度表図形数; a stored 0 matches slot 0, and an unknown number
			' leaves "無し". E.g. array {0, 12, 15} with stored 15 selects index 2.
			If mint精度表図形数 > 0 Then
				For i = 0 To mint精度表図形数
					If mlng精度表図形番号(i) = drv("精度表番号") Then
						cbo精度表番号.SelectedIndex = i
						Exit For
					End If
				Next 
			End If
			
			cbo位置関係.SelectedIndex = drv("位置関係")
			txt図間距離.Text = msng図間距離.ToString("0.####")
			
			'その他
			msetクララ.Clear()
			' The adapter is kept in a field; after initializing, this query finds no rows, so the
			' grid starts empty.
			mada注記その他 = New OleDbDataAdapter("SELECT * FROM TM_注記その他 WHERE 図形番号 = " & CStr(gstu選択データ.lng図形番号), Connection)
			
			mada注記その他.Fill(msetクララ, "TM_注記その他")
			mvie注記その他.Table = msetクララ.Tables("TM_注記その他")
			mvie注記その他.Sort = "番号"
			
			'その他注記
			If tdbg注記その他.Columns.Count = 0 Then
				With tdbg注記その他.Columns
					.Add(New C1DataColumn("通し番号", GetType(Long)))
					.Add(New C1DataColumn("図形番号", GetType(Long)))
					.Add(New C1DataColumn("番号", GetType(Short)))
					.Add(New C1DataColumn("行番号", GetType(Boolean)))
					.Add(New C1DataColumn("左寄せ", GetType(String)))
					.Add(New C1DataColumn("右寄せ", GetType(String)))
				End With
			End If
			
			With tdbg注記その他
				.Columns(0).DataField = "通し番号"
				.Columns(1).DataField = "図形番号"
				.Columns(2).DataField = "番号"
				' Grid column 3 is bound to the field 行番号使用 and drawn as a check box.
				.Columns(3).DataField = "行番号使用"
				.Columns(4).DataField = "左寄せ"
				.Columns(5).DataField = "右寄せ"
				
				.Columns(3).ValueItems.Presentation = PresentationEnum.CheckBox
				
				' Binding to the view keeps the rows sorted by 番号.
				.SetDataBinding(mvie注記その他, "", True)
				
				.AlternatingRows = True
				.EvenRowStyle.BackColor = System.Drawing.Color.Honeydew
				.AllowAddNew = True
				.AllowSort = False
				.AllowRowSizing = RowSizingEnum.None
				.AllowColMove = False '列の移動を非許可
				.AllowColSelect = False '列の選択を非許可
				.WrapCellPointer = True
				.MultiSelect = MultiSelectEnum.None
				.HScrollBar.Style = ScrollBarStyleEnum.None
				.VScrollBar.Style = ScrollBarStyleEnum.Always
				.Height = 138
				.Width = 687
			End With
			
			'幅設定
			With tdbg注記その他.Splits(0)
				For i = 0 To tdbg注記その他.Columns.Count - 1 '幅変更を非許可にする
					.DisplayColumns(i).AllowSizing = False
				Next 
				.DisplayColumns(3).Visible = True
				.DisplayColumns(4).Visible = True
				.DisplayColumns(5).Visible = True
				' Column 2 (番号) is visible but locked and gray, so the order number cannot be
				' typed.
				.DisplayColumns(2).Locked = True
				.DisplayColumns(2).Style.BackColor = System.Drawing.SystemColors.ButtonFace
				.DisplayColumns(5).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
				.DisplayColumns(5).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
				.DisplayColumns(3).Width = 48
				.DisplayColumns(4).Width = 300
				.DisplayColumns(5).Width = 300
			End With
			
		Catch ex As Exception
			' Any database or conversion error shows its message, then End stops the whole
			' application.
			Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
			End
		End Try
		
		mblnイベント停止 = False
	End Sub
#End Region
	
End Class
