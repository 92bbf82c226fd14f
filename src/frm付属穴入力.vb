' Edits one accessory-hole row, the one whose 通し番号 equals gstu選択データ.lng図形サブ通し番号, in TM_軸穴,
' TM_フランジ穴 or TM_ロール穴 depending on the figure type. On load the form fills its lists from the
' global size tables, reads the row into module fields and controls through データ読込, then lays the
' controls out with 状態変更 and メートル細目ピッチ. Combo changes recompute the four dimensions from the
' chosen standard size in 基準サイズ変更, while typed values are clamped and cross-computed in テキスト更新;
' both write the shared msng数値1..4 fields. The return button writes those fields back to the same
' DataSet row through データ書込 before opening frm付属穴 and closing this form.
Imports System.Math
Imports System.Data.OleDb
Public Class frm付属穴入力
    ''' <summary>
    ''' Every degree-to-radian conversion in this form is written as degrees * PIE / 180.
    ''' </summary>
    Private Const PIE As Double = PI
    ''' <summary>
    ''' frmLoad sets the connection string from gstr接続文字列. The adapters open and close the
    ''' connection themselves during Fill and Update, so it is never opened explicitly here.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Holds the single table loaded under the name in mstrテーブル名. データ書込 edits its first row in
    ''' place, so the adapter sees that row as modified and sends the change.
    ''' </summary>
    Private setクララ As New DataSet
    ''' <summary>
    ''' Created in データ読込 with the keyed SELECT. データ書込 attaches an OleDbCommandBuilder to it, so the
    ''' UPDATE command is generated from that same SELECT.
    ''' </summary>
    Private ada付属穴 As New OleDbDataAdapter
    Private mstrテーブル名 As String
    ''' <summary>
    ''' One entry per shaft step, filled in frmLoad from TM_軸径. It holds the tip-side diameter, the
    ''' step length, and whether the tip-side and root-side diameters differ.
    ''' </summary>
    Structure スナップ位置
        Dim blnテーパ As Boolean
        Dim sng径 As Single
        Dim sng長さ As Single
    End Structure
    ''' <summary>
    ''' ReDim gives this array an upper bound equal to the row count, so it holds one more entry
    ''' than there are rows. That last entry keeps its default values.
    ''' </summary>
    Public mstuスナップ位置() As スナップ位置 '軸および穴長さの場合の径方向のスナップ位置(X座標)情報
    ''' <summary>
    ''' Starts as True and is cleared only at the end of データ読込. 変更 returns at once while it is True,
    ''' so the SelectedIndex assignments made during loading do not overwrite the stored dimensions
    ''' with table values.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True
    ''' <summary>
    ''' Set by every TextChanged of the seven text boxes, including changes made from code, and
    ''' cleared at the end of テキスト更新. While it is False, テキスト更新 does nothing, so leaving an
    ''' untouched box neither re-clamps nor recomputes anything.
    ''' </summary>
    Private mbln編集中 As Boolean = False
    ''' <summary>
    ''' Name of the text box that most recently received a mouse click. Only the first click after
    ''' entering a box selects all of its text; テキスト_Leave clears the name.
    ''' </summary>
    Private mstrTarget As String
    ''' <summary>
    ''' PCD, hole count and start angle are held here rather than read from the text boxes. データ書込
    ''' saves these fields, so only values accepted by テキスト更新 reach the database.
    ''' </summary>
    Private msngPCD As Single
    Private mbyt穴数 As Byte
    Private msng開始角度 As Single
    ''' <summary>
    ''' The meaning of the four dimension fields depends on cbo種類, and 状態変更 relabels them. For kind
    ''' 0 they are thread diameter, pilot diameter, thread depth and pilot depth. For kind 7 they
    ''' are taper diameter, drill diameter, depth and drill length.
    ''' </summary>
    Private msng数値1 As Single
    Private msng数値2 As Single
    Private msng数値3 As Single
    Private msng数値4 As Single
    ''' <summary>
    ''' Index into the fine-pitch list, saved as ピッチ選択. メートル細目ピッチ resets it to 0 whenever it is not
    ''' below the number of entries in the list it has just built.
    ''' </summary>
    Private mintピッチ選択 As Byte
    ''' <summary>
    ''' Head diameter of the selected countersunk-screw size. In kind 5, テキスト更新 uses it as the base
    ''' value when deriving 数値2 from 数値1.
    ''' </summary>
    Private msngヘッド径 As Double
    ''' <summary>
    ''' Thread diameter of the selected general size. In kind 0, テキスト更新 uses it to derive 数値4 from
    ''' 数値3.
    ''' </summary>
    Private msng基準径 As Double
    ''' <summary>
    ''' Intermediate diameter of the selected B-type center hole. It is needed in both directions of
    ''' the B-type length/diameter calculation in テキスト更新.
    ''' </summary>
    Private msngB型中間径 As Double
    ''' <summary>
    ''' Drives visibility, labels and position from cbo種類, cbo形状 and cboピッチ表記. Kinds 5 and 6 replace
    ''' the general size list with their own list. Kind 7 shows the A list for shapes 0 to 3, the B
    ''' list for shape 4 and the C list for shape 5. The value fields visible per kind are: 0 → 1 to
    ''' 4, 1 and 2 → 1 and 2, 3 → 1 only, 4 and 5 → 1 to 3, 6 and 7 → 1 to 4.
    ''' </summary>
    Private Sub 状態変更()
        Select Case cbo種類.SelectedIndex
            Case 5, 6, 7
                cbo基準サイズ.Visible = False
            Case Else
                cbo基準サイズ.Visible = True
        End Select

        If cbo種類.SelectedIndex = 5 Then
            cbo基準サイズ_皿ビス.Visible = True
        Else
            cbo基準サイズ_皿ビス.Visible = False
        End If

        If cbo種類.SelectedIndex = 6 Then
            cbo基準サイズ_テーパ.Visible = True
        Else
            cbo基準サイズ_テーパ.Visible = False
        End If

        ' blnVisible is reused for each group below and recomputed before each use. A kind 7 with
        ' a shape index outside 0 to 3 therefore leaves the A list hidden.
        Dim blnVisible As Boolean = False
        If cbo種類.SelectedIndex = 7 Then
            Select Case cbo形状.SelectedIndex
                Case 0, 1, 2, 3
                    blnVisible = True
            End Select
        End If
        cbo基準サイズ_センターA.Visible = blnVisible
        If cbo種類.SelectedIndex = 7 And cbo形状.SelectedIndex = 4 Then
            cbo基準サイズ_センターB.Visible = True
        Else
            cbo基準サイズ_センターB.Visible = False
        End If
        If cbo種類.SelectedIndex = 7 And cbo形状.SelectedIndex = 5 Then
            cbo基準サイズ_センターC.Visible = True
        Else
            cbo基準サイズ_センターC.Visible = False
        End If

        ' Kinds 1, 2 and 3 do not assign the labels of the fields they hide. Those labels keep
        ' their previous text while invisible.
        Select Case cbo種類.SelectedIndex
            Case 0, 1
                lbl数値1.Text = "ネジ径"
                lbl数値2.Text = "下穴径"
                lbl数値3.Text = "ネジ深さ"
                lbl数値4.Text = "下穴深さ"
            Case 2, 3
                lbl数値1.Text = "下穴径"
                lbl数値2.Text = "下穴深さ"
            Case 4
                lbl数値1.Text = "沈め穴径"
                lbl数値2.Text = "沈め深さ"
                lbl数値3.Text = "下穴径"
            Case 5
                lbl数値1.Text = "沈め深さ"
                lbl数値2.Text = "テーパ穴径"
                lbl数値3.Text = "下穴径"
            Case 6
                lbl数値1.Text = "テーパ穴径"
                lbl数値2.Text = "ネジ底径"
                lbl数値3.Text = "ネジ深さ"
                lbl数値4.Text = "下穴径"
            Case 7
                lbl数値1.Text = "テーパ穴径"
                lbl数値2.Text = "ドリル径"
                lbl数値3.Text = "深さ"
                lbl数値4.Text = "ドリル長さ"
        End Select
        If cbo種類.SelectedIndex = 3 Then
            blnVisible = False
        Else
            blnVisible = True
        End If
        lbl数値2.Visible = blnVisible
        txt数値2.Visible = blnVisible
        Select Case cbo種類.SelectedIndex
            Case 1, 2, 3
                blnVisible = False
            Case Else
                blnVisible = True
        End Select
        lbl数値3.Visible = blnVisible
        txt数値3.Visible = blnVisible
        Select Case cbo種類.SelectedIndex
            Case 0, 6, 7
                blnVisible = True
            Case Else
                blnVisible = False
        End Select
        lbl数値4.Visible = blnVisible
        txt数値4.Visible = blnVisible

        Select Case cbo種類.SelectedIndex
            Case 0, 1
                blnVisible = True
            Case Else
                blnVisible = False
        End Select
        lblピッチ表記.Visible = blnVisible
        cboピッチ表記.Visible = blnVisible
        lblピッチ.Visible = blnVisible

        Select Case cbo種類.SelectedIndex
            Case 0, 1, 6
                blnVisible = True
            Case Else
                blnVisible = False
        End Select
        lblネジ方向表記.Visible = blnVisible
        cboネジ方向表記.Visible = blnVisible

        ' The pitch controls are shown for kinds 0 and 1, but they are enabled only when a pitch
        ' notation other than gconピッチ表記_無し is selected.
        If (cbo種類.SelectedIndex = 0 Or cbo種類.SelectedIndex = 1) And cboピッチ表記.SelectedIndex <> gconピッチ表記_無し Then
            blnVisible = True
        Else
            blnVisible = False
        End If

        lblピッチ.Enabled = blnVisible
        lblピッチ_h.Enabled = blnVisible
        cboピッチ.Enabled = blnVisible


        ' Kind 7 shows the shape combo, which frmLoad placed on the size row. It hides PCD, hole
        ' count and start angle, and moves the size label to the PCD row. The +3 offset lines the
        ' label text up with the control next to it.
        If cbo種類.SelectedIndex = 7 Then
            lbl基準サイズ.Top = txtPCD.Top + 3
            blnVisible = True
            Dim blnPCD As Boolean = False
            lbl形状.Visible = blnVisible
            cbo形状.Visible = blnVisible
            lblPCD.Visible = blnPCD
            txtPCD.Visible = blnPCD
            lbl穴数.Visible = blnPCD
            txt穴数.Visible = blnPCD
            lbl開始角度.Visible = blnPCD
            txt開始角度.Visible = blnPCD
        Else
            lbl基準サイズ.Top = cbo基準サイズ.Top + 3
            blnVisible = False
            Dim blnPCD As Boolean = True
            lbl形状.Visible = blnVisible
            cbo形状.Visible = blnVisible
            lblPCD.Visible = blnPCD
            txtPCD.Visible = blnPCD
            lbl穴数.Visible = blnPCD
            txt穴数.Visible = blnPCD
            lbl開始角度.Visible = blnPCD
            txt開始角度.Visible = blnPCD
        End If

    End Sub
    ''' <summary>
    ''' Builds the pitch display for kinds 0 and 1 only; every other kind hides both pitch controls
    ''' and returns. Fine notation gives either a single fixed pitch in the label or a list in
    ''' cboピッチ. Every other notation, including none, shows the coarse pitch for the size index in
    ''' the label, and 状態変更 disables it when the notation is none.
    ''' </summary>
    Private Sub メートル細目ピッチ()
        Select Case cbo種類.SelectedIndex
            Case 0, 1
            Case Else
                cboピッチ.Visible = False
                lblピッチ_h.Visible = False
                Exit Sub
        End Select

        ' bytComboDefault ends up holding the number of list entries, not a default index. For
        ' example, size index 6 gives 1.25, 1 and 0.75, so it is 3.
        Dim blnCombo As Boolean = False
        Dim bytComboDefault As Byte = 0
        ' The list is rebuilt from scratch on every call. A size index without a case leaves the
        ' list empty and lblピッチ_h with its previous text.
        cboピッチ.Items.Clear()
        If cboピッチ表記.SelectedIndex = gconピッチ表記_細目ネジ Then
            Select Case cbo基準サイズ.SelectedIndex
                Case 0
                    lblピッチ_h.Text = 0.25
                Case 1
                    lblピッチ_h.Text = 0.35
                Case 2, 3
                    lblピッチ_h.Text = 0.5
                Case 4
                    lblピッチ_h.Text = 0.75
                Case 5
                    blnCombo = True
                    cboピッチ.Items.Add("1")
                    cboピッチ.Items.Add("0.75")
                    bytComboDefault = 2
                Case 6
                    blnCombo = True
                    cboピッチ.Items.Add("1.25")
                    cboピッチ.Items.Add("1")
                    cboピッチ.Items.Add("0.75")
                    bytComboDefault = 3
                Case 7
                    blnCombo = True
                    cboピッチ.Items.Add("1.5")
                    cboピッチ.Items.Add("1.25")
                    cboピッチ.Items.Add("1")
                    bytComboDefault = 3
                Case 8, 9
                    blnCombo = True
                    cboピッチ.Items.Add("1.5")
                    cboピッチ.Items.Add("1")
                    bytComboDefault = 2
                Case 10, 11, 12, 13, 14
                    blnCombo = True
                    cboピッチ.Items.Add("2")
                    cboピッチ.Items.Add("1.5")
                    cboピッチ.Items.Add("1")
                    bytComboDefault = 3
                Case 15
                    blnCombo = True
                    cboピッチ.Items.Add("3")
                    cboピッチ.Items.Add("2")
                    cboピッチ.Items.Add("1.5")
                    cboピッチ.Items.Add("1")
                    bytComboDefault = 4
                Case 16, 17
                    blnCombo = True
                    cboピッチ.Items.Add("3")
                    cboピッチ.Items.Add("2")
                    cboピッチ.Items.Add("1.5")
                    bytComboDefault = 3
            End Select
        Else
            ' Any notation other than fine, including none, takes this branch.
            Select Case cbo基準サイズ.SelectedIndex
                Case 0
                    lblピッチ_h.Text = 0.4
                Case 1
                    lblピッチ_h.Text = 0.5
                Case 2
                    lblピッチ_h.Text = 0.7
                Case 3
                    lblピッチ_h.Text = 0.8
                Case 4
                    lblピッチ_h.Text = 1
                Case 5
                    lblピッチ_h.Text = 1.25
                Case 6
                    lblピッチ_h.Text = 1.5
                Case 7
                    lblピッチ_h.Text = 1.75
                Case 8, 9
                    lblピッチ_h.Text = 2
                Case 10, 11, 12
                    lblピッチ_h.Text = 2.5
                Case 13, 14
                    lblピッチ_h.Text = 3
                Case 15, 16
                    lblピッチ_h.Text = 3.5
                Case 17
                    lblピッチ_h.Text = 4
            End Select
        End If

        ' A stored choice that is out of range for the new list falls back to the first entry. For
        ' example, choice 3 under size index 8, whose list has 2 entries, becomes 0. Setting
        ' SelectedIndex raises 変更, which stores the same index back.
        If blnCombo Then
            If mintピッチ選択 >= bytComboDefault Then
                mintピッチ選択 = 0
            End If
            cboピッチ.SelectedIndex = mintピッチ選択
            cboピッチ.Visible = True
            lblピッチ_h.Visible = False
        Else
            cboピッチ.Visible = False
            lblピッチ_h.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Recomputes msng数値1..4 for the current kind and size from the global tables, then shows them
    ''' in the text boxes. Kinds 2, 3 and 4 assign only some of the fields. The others keep their
    ''' earlier values and are still written out below.
    ''' </summary>
    Private Sub 基準サイズ変更()

        Dim sngヘッド径 As Single '皿ビス用
        Dim sngテーパ穴径 As Single 'テーパプラグ、センター穴(テーパ長さ以外)用
        Dim sng下穴径 As Single
        Dim sng中間径 As Single 'センター穴B用
        Dim sngテーパ底径 As Single 'テーパプラグ用
        Dim sng下穴長さ As Single 'センター穴用
        Dim sngテーパ長さ As Single 'テーパプラグ、センター穴
        Dim sngネジ径 As Single
        Dim sng沈め穴径 As Single
        Dim sng沈め穴下径 As Single
        Dim sngドリル部角度 As Single

        '寸法抽出 
        Select Case cbo種類.SelectedIndex
            ' Countersunk screw: the depth starts at 0, field 2 is the head diameter and field 3
            ' is the lower hole diameter. The head diameter is also cached for テキスト更新.
            Case 5
                '皿ビス
                sngヘッド径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngヘッド径
                sng沈め穴下径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sng沈め穴下径

                msng数値1 = 0
                msng数値2 = sngヘッド径
                msng数値3 = sng沈め穴下径
                msngヘッド径 = sngヘッド径
            Case 6
                'テーパープラグ
                sngテーパ穴径 = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sngテーパ穴径
                sngテーパ底径 = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sngテーパ底径
                sng下穴径 = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sng下穴径
                sngテーパ長さ = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sngテーパ長さ

                msng数値1 = sngテーパ穴径
                msng数値2 = sngテーパ底径
                msng数値3 = sngテーパ長さ
                msng数値4 = sng下穴径

            ' Center holes derive the mouth diameter and total depth from the table's pilot and
            ' taper diameters instead of copying them.
            Case 7
                'センター穴
                Select Case cbo形状.SelectedIndex
                    Case 4
                        'B型
                        sng下穴径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng下穴径
                        sng下穴長さ = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng下穴長さ
                        sngテーパ穴径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sngテーパ穴径
                        sng中間径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng中間径
                        msngB型中間径 = sng中間径

                        ' B type: the drill cone length uses a 30° half-angle between the pilot
                        ' and intermediate diameters, and the taper length uses a 60° half-angle
                        ' between the intermediate and mouth diameters.
                        Dim sngドリル部長さ As Single = (sng中間径 - sng下穴径) / 2 / Tan(30.0! * PIE / 180)
                        Dim sngテーパ部長さ As Single = (sngテーパ穴径 - sng中間径) / 2 / Tan(60.0! * PIE / 180)
                        ' The taper length is cut to 2/3 and the mouth diameter is recomputed from
                        ' the cut length. For example, with intermediate 6 and table mouth 9, the
                        ' length is 1.5/tan60 ≈ 0.866, cut to 0.577, and the new mouth is 6 +
                        ' 0.577·tan60·2 = 8.
                        sngテーパ部長さ = sngテーパ部長さ * 2 / 3
                        sngテーパ穴径 = sng中間径 + sngテーパ部長さ * Tan(60.0! * PIE / 180) * 2
                        sngテーパ長さ = sng下穴長さ + sngドリル部長さ + sngテーパ部長さ
                    Case 5
                        'C型
                        sng下穴径 = gstuセンター穴C(cbo基準サイズ_センターC.SelectedIndex).sng下穴径
                        sng下穴長さ = gstuセンター穴C(cbo基準サイズ_センターC.SelectedIndex).sng下穴長さ
                        sngテーパ穴径 = gstuセンター穴C(cbo基準サイズ_センターC.SelectedIndex).sngテーパ穴径

                        ' C type: the cone length uses a 30° half-angle. Recomputing the diameter
                        ' with the same angle returns the table's mouth diameter, up to float
                        ' rounding.
                        Dim sngドリル部長さ As Single = (sngテーパ穴径 - sng下穴径) / 2 / Tan(30.0! * PIE / 180)

                        sngテーパ穴径 = sng下穴径 + sngドリル部長さ * Tan(30.0! * PIE / 180) * 2
                        sngテーパ長さ = sng下穴長さ + sngドリル部長さ
                    Case Else
                        'A型
                        sng下穴径 = gstuセンター穴A(cbo基準サイズ_センターA.SelectedIndex).sng下穴径
                        sng下穴長さ = gstuセンター穴A(cbo基準サイズ_センターA.SelectedIndex).sng下穴長さ
                        sngテーパ穴径 = gstuセンター穴A(cbo基準サイズ_センターA.SelectedIndex).sngテーパ穴径

                        ' A-type shapes 0 to 3 select cone half-angles of 30, 35, 37.5 and 45°.
                        ' Any other shape index leaves the angle at 0.
                        Select Case cbo形状.SelectedIndex
                            Case 0
                                sngドリル部角度 = 30
                            Case 1
                                sngドリル部角度 = 35
                            Case 2
                                sngドリル部角度 = 37.5
                            Case 3
                                sngドリル部角度 = 45
                        End Select
                        Dim sngドリル部長さ As Single = (sngテーパ穴径 - sng下穴径) / 2 / Tan(sngドリル部角度 * PIE / 180)

                        ' As with B, the cone is cut to 2/3 of its length. For example, with pilot
                        ' 2 and table mouth 5 at 30°, the length 2.598 becomes 1.732 and the mouth
                        ' becomes 4. The depth is the pilot length plus 1.732.
                        sngドリル部長さ = sngドリル部長さ * 2 / 3
                        sngテーパ穴径 = sng下穴径 + sngドリル部長さ * Tan(sngドリル部角度 * PIE / 180) * 2
                        sngテーパ長さ = sng下穴長さ + sngドリル部長さ

                End Select

                msng数値1 = sngテーパ穴径
                msng数値2 = sng下穴径
                msng数値3 = sngテーパ長さ
                msng数値4 = sng下穴長さ

            Case Else
                'ネジ穴
                sngネジ径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sngネジ径
                sng下穴径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sng下穴径
                sng沈め穴径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sng沈め穴径
                sng沈め穴下径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sng沈め穴下径

                ' For threaded holes the depths are proportional to the nominal diameter. For an
                ' M10 entry, the thread depth is 10, the counterbore depth is 11 and the pilot
                ' depth is 15.
                sngテーパ長さ = sngネジ径
                Dim sng沈め深さ As Single = sngネジ径 + 1
                sng下穴長さ = sngネジ径 * 1.5

                Select Case cbo種類.SelectedIndex
                    Case 0, 1
                        msng数値1 = sngネジ径
                        msng数値2 = sng下穴径
                        msng数値3 = sngテーパ長さ
                        msng数値4 = sng下穴長さ
                    Case 2, 3
                        msng数値1 = sng沈め穴下径
                        msng数値2 = sng下穴長さ
                    Case 4
                        msng数値1 = sng沈め穴径
                        msng数値2 = sng沈め深さ
                        msng数値3 = sng沈め穴下径
                End Select
        End Select

        ' Rounds to three decimals, for example 3.14159 → 3142 → 3.142. Math.Round rounds exact
        ' halves to even. Each assignment raises TextChanged, which sets mbln編集中.
        txt数値1.Text = Math.Round(msng数値1 * 1000) * 0.001
        txt数値2.Text = Math.Round(msng数値2 * 1000) * 0.001
        txt数値3.Text = Math.Round(msng数値3 * 1000) * 0.001
        txt数値4.Text = Math.Round(msng数値4 * 1000) * 0.001

    End Sub
    ''' <summary>
    ''' The wait cursor is not reset here because the form is closed right after the save. データ書込
    ''' must run before Close, while setクララ still holds the edited row.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Cursor = Cursors.WaitCursor  'カーソルをビジー状態にする
        データ書込()
        Dim frm付属穴 As New frm付属穴
        frm付属穴.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' The order matters. The lists are filled before データ読込 selects indices in them. 状態変更 and
    ''' メートル細目ピッチ run afterwards because 変更 was suppressed while loading. The cached diameters are
    ''' read at the end for the same reason.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hpHelp As New HelpProvider
        hpHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hpHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hpHelp.SetHelpKeyword(Me, "200050")

        Connection.ConnectionString = gstr接続文字列
        Dim i As Integer

        ' Without a shaft figure, the shaft-step combo is hidden and every control below it is
        ' moved up 28 pixels to close the gap.
        If gstu選択データ.byt図形種類 <> gcon図形_軸 Then
            lbl軸径番号.Visible = False
            cbo軸径番号.Visible = False
            lbl種類.Top -= 28
            cbo種類.Top -= 28
            lbl基準サイズ.Top -= 28
            cbo基準サイズ.Top -= 28
            cbo基準サイズ_皿ビス.Top -= 28
            cbo基準サイズ_テーパ.Top -= 28
            lblPCD.Top -= 28
            txtPCD.Top -= 28
            cbo基準サイズ_センターA.Top -= 28
            cbo基準サイズ_センターB.Top -= 28
            cbo基準サイズ_センターC.Top -= 28
            lbl穴数.Top -= 28
            txt穴数.Top -= 28
            lbl開始角度.Top -= 28
            txt開始角度.Top -= 28
            lbl形状.Top -= 28
            cbo形状.Top -= 28
            grp向き.Top -= 28
        End If

        Select Case gstu選択データ.byt図形種類
            Case gcon図形_軸
                mstrテーブル名 = "TM_軸穴"
                lblタイトル.Text = "軸穴入力"
                Dim setクララ軸径 As New DataSet
                Dim view軸径 As New DataView
                ' The shaft steps of the current figure, sorted by 番号, fill both the snap table
                ' and the step combo. The combo index plus 1 is what gets saved as 軸径番号.
                Dim ada軸径 As New OleDbDataAdapter("SELECT * FROM TM_軸径 WHERE 図形番号 = ?", Connection)
                ada軸径.SelectCommand.Parameters.AddWithValue("図形番号", gstu選択データ.lng図形番号)
                ada軸径.Fill(setクララ軸径, "TM_軸径")
                view軸径.Table = setクララ軸径.Tables("TM_軸径")
                view軸径.Sort = "番号"

                ReDim mstuスナップ位置(view軸径.Count)
                If view軸径.Count > 0 Then
                    For i = 0 To view軸径.Count - 1
                        mstuスナップ位置(i).sng径 = view軸径(i)("先端側径")
                        mstuスナップ位置(i).sng長さ = view軸径(i)("長さ")
                        ' A step counts as tapered whenever its tip and root diameters differ.
                        If view軸径(i)("先端側径") = view軸径(i)("根元側径") Then
                            mstuスナップ位置(i).blnテーパ = False
                        Else
                            mstuスナップ位置(i).blnテーパ = True
                        End If
                        ' The entry reads like "1 φ20-φ20×50": number, tip diameter, root diameter
                        ' and length.
                        cbo軸径番号.Items.Add(view軸径(i)("番号") & " φ" & view軸径(i)("先端側径") & "-φ" & view軸径(i)("根元側径") & "×" & view軸径(i)("長さ"))
                    Next
                End If

            Case gcon図形_フランジ
                mstrテーブル名 = "TM_フランジ穴"
                lblタイトル.Text = "フランジ穴入力"
            Case Else
                mstrテーブル名 = "TM_ロール穴"
                lblタイトル.Text = "ロールス穴入力"
        End Select

        For i = 0 To gbytネジ種類数 - 1
            cbo種類.Items.Add(gstrネジ種類(i))
        Next

        For i = 0 To gbytネジサイズ数 - 1
            cbo基準サイズ.Items.Add("M" & gstuネジサイズ(i).sngネジ径)
        Next

        For i = 0 To gbytネジサイズ皿ビス数 - 1
            cbo基準サイズ_皿ビス.Items.Add("M" & gstuネジサイズ皿ビス(i).sngネジ径)
        Next

        For i = 0 To gbytテーパプラグ数 - 1
            cbo基準サイズ_テーパ.Items.Add(gstuテーパプラグ(i).str名称)
        Next

        For i = 0 To gbytセンター穴形状数 - 1
            cbo形状.Items.Add(gstrセンター穴形状(i))
        Next

        For i = 0 To gbytセンター穴A数 - 1
            cbo基準サイズ_センターA.Items.Add(gstuセンター穴A(i).str名称)
        Next

        For i = 0 To gbytセンター穴B数 - 1
            cbo基準サイズ_センターB.Items.Add(gstuセンター穴B(i).str名称)
        Next

        For i = 0 To gbytセンター穴C数 - 1
            cbo基準サイズ_センターC.Items.Add(gstuセンター穴C(i).str名称)
        Next

        With cboピッチ表記.Items
            .Add("無し")
            .Add("並目ネジ")
            .Add("細目ネジ")
        End With

        With cboネジ方向表記.Items
            .Add("無し")
            .Add("右ネジ")
            .Add("左ネジ")
        End With

        cbo基準サイズ_皿ビス.Left = cbo基準サイズ.Left
        cbo基準サイズ_テーパ.Left = cbo基準サイズ.Left
        cbo基準サイズ_センターA.Left = cbo基準サイズ.Left
        cbo基準サイズ_センターB.Left = cbo基準サイズ.Left
        cbo基準サイズ_センターC.Left = cbo基準サイズ.Left
        ' The shape combo sits on the size row. 状態変更 later moves the size label to the PCD row for
        ' kind 7, so the two do not overlap.
        lbl形状.Top = lbl基準サイズ.Top
        cbo形状.Top = cbo基準サイズ.Top

        cboピッチ.Left = lblピッチ_h.Left

        mstrTarget = ""

        データ読込()
        状態変更()
        メートル細目ピッチ()
        ' These lookups read every size list regardless of kind. They rely on データ読込 having set
        ' each size combo to at least index 0.
        msngヘッド径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngヘッド径
        msng基準径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sngネジ径
        msngB型中間径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng中間径
        ' データ読込 and the first layout calls wrote into the text boxes and set the editing flag. It
        ' is cleared so that the first focus change does not re-clamp the loaded values.
        mbln編集中 = False

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Loads the single row for the selected sub-figure and copies it into the fields and controls.
    ''' Any exception shows the message and ends the application with End.
    ''' </summary>
    Private Sub データ読込()
        Try
            Dim view付属穴 As New DataView
            Dim drv付属穴 As DataRowView

            mblnイベント停止 = True
            ada付属穴 = New OleDbDataAdapter("SELECT * FROM " & mstrテーブル名 & " WHERE 通し番号 = ?;", Connection)
            ada付属穴.SelectCommand.Parameters.AddWithValue("通し番号", gstu選択データ.lng図形サブ通し番号)
            ada付属穴.Fill(setクララ, mstrテーブル名)
            view付属穴.Table = setクララ.Tables(mstrテーブル名)

            ' Only the first row of the result is used.
            drv付属穴 = view付属穴(0)
            msngPCD = drv付属穴("PCD")
            mbyt穴数 = drv付属穴("穴数")
            msng開始角度 = drv付属穴("開始角度")

            msng数値1 = drv付属穴("数値1")
            msng数値2 = drv付属穴("数値2")
            msng数値3 = drv付属穴("数値3")
            msng数値4 = drv付属穴("数値4")
            mintピッチ選択 = drv付属穴("ピッチ選択")

            If gstu選択データ.byt図形種類 = gcon図形_軸 Then
                ' 軸径番号 is stored 1-based, while the combo index is 0-based.
                cbo軸径番号.SelectedIndex = drv付属穴("軸径番号") - 1
            End If

            cbo種類.SelectedIndex = drv付属穴("種類")
            cbo形状.SelectedIndex = drv付属穴("形状")

            ' Every size combo is first set to 0 and only the one matching the stored kind
            ' receives the stored index. This gives every later table lookup a valid index.
            cbo基準サイズ.SelectedIndex = 0
            cbo基準サイズ_皿ビス.SelectedIndex = 0
            cbo基準サイズ_テーパ.SelectedIndex = 0
            cbo基準サイズ_センターA.SelectedIndex = 0
            cbo基準サイズ_センターB.SelectedIndex = 0
            cbo基準サイズ_センターC.SelectedIndex = 0

            ' The branch uses the stored kind value directly, matching the assignment to cbo種類
            ' above.
            Select Case drv付属穴("種類")
                Case 5
                    cbo基準サイズ_皿ビス.SelectedIndex = CInt(drv付属穴("基準サイズ"))
                Case 6
                    cbo基準サイズ_テーパ.SelectedIndex = CInt(drv付属穴("基準サイズ"))
                Case 7
                    Select Case cbo形状.SelectedIndex
                        Case 4
                            cbo基準サイズ_センターB.SelectedIndex = CInt(drv付属穴("基準サイズ"))
                        Case 5
                            cbo基準サイズ_センターC.SelectedIndex = CInt(drv付属穴("基準サイズ"))
                        Case Else
                            cbo基準サイズ_センターA.SelectedIndex = CInt(drv付属穴("基準サイズ"))
                    End Select
                Case Else
                    cbo基準サイズ.SelectedIndex = CInt(drv付属穴("基準サイズ"))
            End Select

            ' The "0.####" format shows up to four decimals without trailing zeros, for example
            ' 12.5 → "12.5".
            txtPCD.Text = msngPCD.ToString("0.####")
            txt穴数.Text = mbyt穴数
            txt開始角度.Text = msng開始角度.ToString("0.####")
            If drv付属穴("向き") = True Then
                rdo向き_1.Checked = True
            Else
                rdo向き_2.Checked = True
            End If
            txt数値1.Text = msng数値1.ToString("0.####")
            txt数値2.Text = msng数値2.ToString("0.####")
            txt数値3.Text = msng数値3.ToString("0.####")
            txt数値4.Text = msng数値4.ToString("0.####")

            cboピッチ表記.SelectedIndex = drv付属穴("ピッチ表記")
            cboネジ方向表記.SelectedIndex = drv付属穴("ネジ方向表記")

            ' Change events are re-enabled only after every control holds its stored value.
            mblnイベント停止 = False
        Catch oExcept As Exception
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Copies the form state back into the row loaded by データ読込, mirroring its field mapping. The
    ''' adapter then sends the change. A failure shows the message and ends the application.
    ''' </summary>
    Private Sub データ書込()
        Dim view付属穴 As New DataView
        Dim drv付属穴 As DataRowView
        Dim cmd As New OleDbCommandBuilder

        Try
            view付属穴.Table = setクララ.Tables(mstrテーブル名)
            drv付属穴 = view付属穴(0)

            ' Only shaft figures store a step number, written back 1-based.
            If gstu選択データ.byt図形種類 = gcon図形_軸 Then
                drv付属穴("軸径番号") = cbo軸径番号.SelectedIndex + 1
            End If

            drv付属穴("種類") = cbo種類.SelectedIndex
            drv付属穴("形状") = cbo形状.SelectedIndex

            ' Only the size combo that belongs to the current kind, and to the shape for kind 7,
            ' is saved. The other lists' selections are discarded.
            Select Case cbo種類.SelectedIndex
                Case 5
                    drv付属穴("基準サイズ") = cbo基準サイズ_皿ビス.SelectedIndex
                Case 6
                    drv付属穴("基準サイズ") = cbo基準サイズ_テーパ.SelectedIndex
                Case 7
                    Select Case cbo形状.SelectedIndex
                        Case 4
                            drv付属穴("基準サイズ") = cbo基準サイズ_センターB.SelectedIndex
                        Case 5
                            drv付属穴("基準サイズ") = cbo基準サイズ_センターC.SelectedIndex
                        Case Else
                            drv付属穴("基準サイズ") = cbo基準サイズ_センターA.SelectedIndex
                    End Select
                Case Else
                    drv付属穴("基準サイズ") = cbo基準サイズ.SelectedIndex
            End Select

            drv付属穴("PCD") = msngPCD
            drv付属穴("穴数") = mbyt穴数
            drv付属穴("開始角度") = msng開始角度
            drv付属穴("向き") = rdo向き_1.Checked
            drv付属穴("数値1") = msng数値1
            drv付属穴("数値2") = msng数値2
            drv付属穴("数値3") = msng数値3
            drv付属穴("数値4") = msng数値4

            drv付属穴("ピッチ表記") = cboピッチ表記.SelectedIndex
            drv付属穴("ピッチ選択") = mintピッチ選択
            drv付属穴("ネジ方向表記") = cboネジ方向表記.SelectedIndex

            ' The command builder generates the UPDATE from the adapter's SELECT, so that SELECT
            ' must return enough key information to identify the row.
            cmd.DataAdapter = ada付属穴
            ada付属穴.Update(setクララ, mstrテーブル名)

        Catch oExcept As Exception
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Enter acts as a two-step commit. The first Enter in a text box validates the value and
    ''' selects all of the text. A second Enter while the text is fully selected moves focus through
    ''' タブ管理. Enter in any other control moves on at once. Handled stops the key from reaching the
    ''' control.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbo軸径番号.KeyPress, cbo種類.KeyPress, cbo基準サイズ.KeyPress, cbo基準サイズ_皿ビス.KeyPress, cbo基準サイズ_テーパ.KeyPress, cbo基準サイズ_センターA.KeyPress, cbo基準サイズ_センターB.KeyPress, cbo基準サイズ_センターC.KeyPress, cbo形状.KeyPress, txtPCD.KeyPress, txt穴数.KeyPress, txt開始角度.KeyPress, rdo向き_1.KeyPress, rdo向き_2.KeyPress, txt数値1.KeyPress, txt数値2.KeyPress, txt数値3.KeyPress, txt数値4.KeyPress, cboピッチ表記.KeyPress, cboピッチ.KeyPress, cboネジ方向表記.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If TypeOf sender Is TextBox Then
                Dim txt As TextBox
                txt = sender
                テキスト更新(sender)
                If txt.SelectionLength <> Len(txt.Text) Then
                    txt.SelectionStart = 0
                    txt.SelectionLength = Len(txt.Text)
                Else
                    タブ管理(sender)
                End If
            Else
                タブ管理(sender)
            End If
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Entering a box by keyboard selects its whole content, so typing replaces the value.
    ''' </summary>
    Private Sub テキスト_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCD.Enter, txt穴数.Enter, txt開始角度.Enter, txt数値1.Enter, txt数値2.Enter, txt数値3.Enter, txt数値4.Enter
        Dim edtThis As TextBox
        edtThis = sender
        edtThis.SelectAll()
    End Sub
    ''' <summary>
    ''' Only the first click after entering a box selects all of its text. Later clicks in the same
    ''' box keep the usual caret placement, because mstrTarget already holds that box's name.
    ''' </summary>
    Private Sub テキスト_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPCD.MouseDown, txt穴数.MouseDown, txt開始角度.MouseDown, txt数値1.MouseDown, txt数値2.MouseDown, txt数値3.MouseDown, txt数値4.MouseDown
        Dim edtTarget As TextBox = sender
        If mstrTarget <> edtTarget.Name Then
            mstrTarget = edtTarget.Name
            edtTarget.SelectAll()
        End If
    End Sub
    Private Sub テキスト_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCD.Leave, txt穴数.Leave, txt開始角度.Leave, txt数値1.Leave, txt数値2.Leave, txt数値3.Leave, txt数値4.Leave
        Dim edtTarget As TextBox = sender
        If mstrTarget = edtTarget.Name Then
            mstrTarget = ""
        End If
    End Sub
    ''' <summary>
    ''' Assignments made from code, such as those in 基準サイズ変更 and テキスト更新, also set the flag.
    ''' </summary>
    Private Sub テキスト_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCD.TextChanged, txt穴数.TextChanged, txt開始角度.TextChanged, txt数値1.TextChanged, txt数値2.TextChanged, txt数値3.TextChanged, txt数値4.TextChanged
        mbln編集中 = True
    End Sub
    ''' <summary>
    ''' Commits the value when focus leaves the box. The event is never cancelled, so invalid text
    ''' is replaced rather than blocking focus.
    ''' </summary>
    Private Sub テキスト_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPCD.Validating, txt穴数.Validating, txt開始角度.Validating, txt数値1.Validating, txt数値2.Validating, txt数値3.Validating, txt数値4.Validating
        テキスト更新(sender)
    End Sub
    ''' <summary>
    ''' Parses, clamps and stores the edited value, writes the normalised text back, and for some
    ''' fields derives another field. Non-numeric text restores the previous stored value. Only
    ''' fields 1 and 3 trigger derivations; edits to fields 2 and 4 change nothing else.
    ''' </summary>
    Private Sub テキスト更新(ByVal sender As Object)
        Dim edtThis As TextBox = sender
        Dim sng比較 As Single
        If mbln編集中 Then
            Select Case edtThis.Name
                Case txt穴数.Name
                    '穴数
                    If IsNumeric(edtThis.Text) Then
                        If CDbl(edtThis.Text) > 99 Then
                            mbyt穴数 = 99
                        ElseIf CDbl(edtThis.Text) < 1 Then
                            mbyt穴数 = 1
                        Else
                            mbyt穴数 = Math.Round(CDbl(edtThis.Text))
                        End If
                    End If
                    edtThis.Text = mbyt穴数
                Case txt開始角度.Name
                    '開始角度
                    If IsNumeric(edtThis.Text) Then
                        If CDbl(edtThis.Text) > 360 Then
                            msng開始角度 = 360
                        ElseIf CDbl(edtThis.Text) < 0 Then
                            msng開始角度 = 0
                        Else
                            msng開始角度 = CSng(edtThis.Text)
                        End If
                    End If
                    edtThis.Text = msng開始角度.ToString("0.####")
                Case txtPCD.Name
                    'PCD
                    If IsNumeric(edtThis.Text) Then
                        If CDbl(edtThis.Text) > 9999.999! Then
                            msngPCD = 9999.999
                        ElseIf CDbl(edtThis.Text) < 0 Then
                            msngPCD = 0
                        Else
                            msngPCD = CSng(edtThis.Text)
                        End If
                    End If
                    edtThis.Text = msngPCD.ToString("0.####")
                Case Else
                    Select Case edtThis.Name
                        Case txt数値1.Name
                            sng比較 = msng数値1
                        Case txt数値2.Name
                            sng比較 = msng数値2
                        Case txt数値3.Name
                            sng比較 = msng数値3
                        Case Else
                            sng比較 = msng数値4
                    End Select

                    ' The countersink depth, field 1 of kind 5, may be 0. Every other dimension
                    ' has a lower bound of 0.001.
                    If edtThis.Name = txt数値1.Name And cbo種類.SelectedIndex = 5 Then
                        '皿ビス用
                        If IsNumeric(edtThis.Text) Then
                            If CDbl(edtThis.Text) > 9999.999! Then
                                sng比較 = 9999.999
                            ElseIf CDbl(edtThis.Text) < 0 Then
                                sng比較 = 0
                            Else
                                sng比較 = CSng(edtThis.Text)
                            End If
                        End If
                    Else
                        If IsNumeric(edtThis.Text) Then
                            If CDbl(edtThis.Text) > 9999.999! Then
                                sng比較 = 9999.999
                            ElseIf CDbl(edtThis.Text) < 0.001! Then
                                sng比較 = 0.001
                            Else
                                sng比較 = CSng(edtThis.Text)
                            End If
                        End If
                    End If

                    edtThis.Text = sng比較.ToString("0.####")

                    Dim sng高さ As Single
                    Dim sng角度 As Single
                    Select Case edtThis.Name
                        Case txt数値1.Name
                            msng数値1 = sng比較
                            '寸法自動計算
                            Select Case cbo種類.SelectedIndex
                                ' Kind 5: the upper diameter is the head diameter plus twice the
                                ' depth. For example, head 8 and depth 0.5 give 9. A depth of 0
                                ' gives the head diameter.
                                Case 5
                                    'ザグリ
                                    sng高さ = msngヘッド径
                                    If msng数値1 > 0 Then
                                        sng高さ = sng高さ + msng数値1 * 2
                                    End If
                                    msng数値2 = sng高さ
                                    txt数値2.Text = msng数値2.ToString("0.####")
                                Case 7
                                    'センター穴
                                    If cbo形状.SelectedIndex = 4 Then
                                        sng高さ = (msngB型中間径 - msng数値2) / 2 / Tan(30.0! * PIE / 180)
                                        msng数値3 = msng数値4 + sng高さ + (msng数値1 - msngB型中間径) / 2 / Tan(60.0! * PIE / 180)
                                    Else
                                        ' Shape 5, the C type, shares the 30° angle with shape 0.
                                        Select Case cbo形状.SelectedIndex
                                            Case 0, 5
                                                sng角度 = 30
                                            Case 1
                                                sng角度 = 35
                                            Case 2
                                                sng角度 = 37.5
                                            Case 3
                                                sng角度 = 45
                                        End Select
                                        '長さ計算
                                        msng数値3 = msng数値4 + (msng数値1 - msng数値2) / 2 / Tan(sng角度 * PIE / 180)
                                    End If

                                    txt数値3.Text = msng数値3.ToString("0.####")
                            End Select
                        Case txt数値2.Name
                            msng数値2 = sng比較
                        Case txt数値3.Name
                            msng数値3 = sng比較
                            '寸法自動計算
                            Select Case cbo種類.SelectedIndex
                                ' Kind 0: the pilot depth is the thread depth plus half the
                                ' nominal diameter. For example, depth 10 with an M10 entry gives
                                ' 15.
                                Case 0
                                    'ネジ穴
                                    msng数値4 = msng数値3 + msng基準径 / 2
                                    txt数値4.Text = msng数値4.ToString("0.####")
                                Case 7
                                    'センター穴
                                    If cbo形状.SelectedIndex = 4 Then
                                        sng高さ = (msngB型中間径 - msng数値2) / 2 / Tan(30.0! * PIE / 180)
                                        sng高さ = msng数値3 - (sng高さ + msng数値4)
                                        msng数値1 = msngB型中間径 + sng高さ * Tan(60.0! * PIE / 180) * 2
                                    Else
                                        '角度取得
                                        Select Case cbo形状.SelectedIndex
                                            Case 0, 5
                                                sng角度 = 30
                                            Case 1
                                                sng角度 = 35
                                            Case 2
                                                sng角度 = 37.5
                                            Case 3
                                                sng角度 = 45
                                        End Select
                                        '口径計算
                                        msng数値1 = msng数値2 + (msng数値3 - msng数値4) * Tan(sng角度 * PIE / 180) * 2
                                    End If

                                    txt数値1.Text = msng数値1.ToString("0.####")
                            End Select
                        Case txt数値4.Name
                            msng数値4 = sng比較
                    End Select
            End Select
            ' Writing the normalised text above sets the flag again. Clearing it here keeps the
            ' next Validating from reprocessing the same value.
            mbln編集中 = False
        End If

    End Sub
    ''' <summary>
    ''' Sets an explicit focus order for Enter. CanFocus is False for hidden or disabled controls,
    ''' so each step skips to the next control the current layout shows. The last visible control
    ''' wraps back to the shaft-step combo, or to cbo種類 when the figure has no shaft.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is cbo軸径番号 Then
            cbo種類.Focus()
        ElseIf sender Is cbo種類 Then
            If cbo基準サイズ.CanFocus Then
                cbo基準サイズ.Focus()
            ElseIf cbo基準サイズ_皿ビス.CanFocus Then
                cbo基準サイズ_皿ビス.Focus()
            ElseIf cbo基準サイズ_テーパ.CanFocus Then
                cbo基準サイズ_テーパ.Focus()
            Else
                cbo形状.Focus()
            End If
        ElseIf sender Is cbo基準サイズ Or sender Is cbo基準サイズ_皿ビス Or sender Is cbo基準サイズ_テーパ Then
            txtPCD.Focus()
        ElseIf sender Is cbo形状 Then
            If cbo基準サイズ_センターA.CanFocus Then
                cbo基準サイズ_センターA.Focus()
            ElseIf cbo基準サイズ_センターB.CanFocus Then
                cbo基準サイズ_センターB.Focus()
            Else
                cbo基準サイズ_センターC.Focus()
            End If
        ElseIf sender Is txtPCD Then
            txt穴数.Focus()
        ElseIf sender Is txt穴数 Then
            txt開始角度.Focus()
        ElseIf sender Is txt開始角度 Or sender Is cbo基準サイズ_センターA Or sender Is cbo基準サイズ_センターB Or sender Is cbo基準サイズ_センターC Then
            If rdo向き_1.Checked Then
                rdo向き_1.Focus()
            Else
                rdo向き_2.Focus()
            End If
        ElseIf sender Is rdo向き_1 Or sender Is rdo向き_2 Then
            txt数値1.Focus()
        ElseIf sender Is txt数値1 Then
            If txt数値2.CanFocus Then
                txt数値2.Focus()
            ElseIf cbo軸径番号.CanFocus Then
                cbo軸径番号.Focus()
            Else
                cbo種類.Focus()
            End If
        ElseIf sender Is txt数値2 Then
            If txt数値3.CanFocus Then
                txt数値3.Focus()
            ElseIf cboピッチ表記.CanFocus Then
                cboピッチ表記.Focus()
            ElseIf cbo軸径番号.CanFocus Then
                cbo軸径番号.Focus()
            Else
                cbo種類.Focus()
            End If
        ElseIf sender Is txt数値3 Then
            If txt数値4.CanFocus Then
                txt数値4.Focus()
            ElseIf cboピッチ表記.CanFocus Then
                cboピッチ表記.Focus()
            ElseIf cbo軸径番号.CanFocus Then
                cbo軸径番号.Focus()
            Else
                cbo種類.Focus()
            End If
        ElseIf sender Is txt数値4 Then
            If cboピッチ表記.CanFocus Then
                cboピッチ表記.Focus()
            ElseIf cboネジ方向表記.CanFocus Then
                cboネジ方向表記.Focus()
            ElseIf cbo軸径番号.CanFocus Then
                cbo軸径番号.Focus()
            Else
                cbo種類.Focus()
            End If
        ElseIf sender Is cboピッチ表記 Then
            If cboピッチ.CanFocus Then
                cboピッチ.Focus()
            Else
                cboネジ方向表記.Focus()
            End If
        ElseIf sender Is cboピッチ Then
            cboネジ方向表記.Focus()
        ElseIf sender Is cboネジ方向表記 Then
            If cbo軸径番号.CanFocus Then
                cbo軸径番号.Focus()
            Else
                cbo種類.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ignored until データ読込 finishes. Kind and size changes reload the dimensions from the tables
    ''' and refresh the cached diameters. Kind, size and notation rebuild the pitch list. Kind,
    ''' shape and notation redo the layout. A shape change alone does not reload the dimensions;
    ''' that waits until a size is chosen.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo種類.SelectedIndexChanged, cbo基準サイズ.SelectedIndexChanged, cbo基準サイズ_皿ビス.SelectedIndexChanged, cbo基準サイズ_テーパ.SelectedIndexChanged, cbo基準サイズ_センターA.SelectedIndexChanged, cbo基準サイズ_センターB.SelectedIndexChanged, cbo基準サイズ_センターC.SelectedIndexChanged, cbo形状.SelectedIndexChanged, cboピッチ表記.SelectedIndexChanged, cboピッチ.SelectedIndexChanged
        If mblnイベント停止 = True Then Exit Sub
        If sender Is cbo種類 Or sender Is cbo基準サイズ Or sender Is cbo基準サイズ_皿ビス Or sender Is cbo基準サイズ_テーパ Or sender Is cbo基準サイズ_センターA Or sender Is cbo基準サイズ_センターB Or sender Is cbo基準サイズ_センターC Then
            Call 基準サイズ変更()
            ' Refreshed after 基準サイズ変更 so that テキスト更新 derives values from the newly selected sizes.
            ' As in frmLoad, each size list must have a selected index.
            msngヘッド径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngヘッド径
            msng基準径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sngネジ径
            msngB型中間径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng中間径
        End If
        If sender Is cbo種類 Or _
            sender Is cbo基準サイズ Or _
            sender Is cboピッチ表記 Then
            メートル細目ピッチ()
        End If
        ' Captured here so the choice survives rebuilds of the list and is saved by データ書込.
        If sender Is cboピッチ Then
            mintピッチ選択 = cboピッチ.SelectedIndex
        End If
        ' The relayout runs last, after the pitch list has set the visibility of cboピッチ and
        ' lblピッチ_h. It then enables or disables those controls according to the notation.
        If sender Is cbo種類 Or sender Is cbo形状 Or sender Is cboピッチ表記 Then
            状態変更()
        End If
    End Sub

End Class
