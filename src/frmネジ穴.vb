' Drives a settings form for drawing threaded and other holes. 状態変更 rebuilds the visibility,
' enabled state, position and label text of the controls from the current selections. 基準サイズ変更
' copies one row of the global size tables into the msng dimension fields and their text boxes.
' センター深さ変更 and センター径変更 each derive msngネジ径 or msngネジ深さ from the other through a taper angle.
' メートル細目ピッチ fills the pitch display. On load the combos are filled, saved data is read, the layout
' and pitch are refreshed and the size fields are seeded; the back button saves before returning
' to the menu.
Option Strict Off
Option Explicit On
Partial Public Class frmネジ穴
    Inherits System.Windows.Forms.Form
#Region "   -   Sub   -   "
#Region "   -   状態変更   -   "
    ''' <summary>
    ''' 選択変更等で編集状態を変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 状態変更()
        ' Recomputes the whole layout from scratch on each call, so it can follow any selection
        ' change. Each block reads the current control state and writes Visible, Enabled, Top,
        ' Left or Text. Some controls are written by more than one block, and the last write wins,
        ' so the block order decides the final state. blnアリ1 and blnアリ2 are scratch flags that
        ' many blocks reuse.
        Dim blnネジ As Boolean              'ネジ押し釦（条件別】
        Dim blnネジ図形 As Boolean          'ネジ図形（条件別】
        Dim blnアリ1 As Boolean             'ネジ径、ネジ深さ　アーク検索条件１
        Dim blnアリ2 As Boolean             'ネジ径、ネジ深さ　アーク検索条件２
        Dim blnピッチ As Boolean            'ピッチ　アーク検索条件１
        Dim blnピッチ1 As Boolean           'ピッチ　アーク検索条件２
        Dim blnネジ方向2 As Boolean         'ネジ方向　　条件２
        Dim blnネジ方向3 As Boolean         'ネジ方向　　条件３
        Dim blnテーパ As Boolean            '作図数グループ枠表示
        Dim blnセンター As Boolean          'センター穴専用選択
        'ネジ選択
        If cbo図形種類.SelectedIndex = 7 Or rdo作図数_1.Checked = True Then
            ' blnネジ is False when index 7 is chosen or rdo作図向き_1 is checked, and most of the
            ' blocks below branch on it.
            blnネジ = False
        Else
            blnネジ = True
        End If
        'ネジ図形
        If cbo図形種類.SelectedIndex = 7 Then
            'センター穴押し
            blnネジ図形 = True
            ' For index 7 the size label and the direction group sit 24 units lower (27 against 3,
            ' 56 against 32), which leaves room for the cbo形状 row that is made visible just below.
            blnテーパ = False
            lbl基準サイズ.Top = cbo基準サイズ.Top + 27
            grp作図向き.Top = cbo基準サイズ.Top + 56
        Else
            '標準ネジ
            blnネジ図形 = False
            blnテーパ = True
            lbl基準サイズ.Top = cbo基準サイズ.Top + 3
            grp作図向き.Top = cbo基準サイズ.Top + 32
        End If
        lbl形状.Visible = blnネジ図形                       'ネジ図形用ラベル
        cbo形状.Visible = blnネジ図形                       'ネジ図形用形状選択釦
        grp作図数.Visible = blnテーパ                       '作図数グループ枠
        '使用点数関連
        If rdo作図向き_1.Checked = True And blnネジ = False Then
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        lbl使用点数.Enabled = blnアリ1                      '使用点数ラベル
        cbo使用点数.Enabled = blnアリ1                      '使用点数選択釦
        '穴数関連
        If blnネジ = True And (rdo作図向き_1.Checked = False Or chk引出線使用.Checked = True) Then
            ' Hole count and start angle can be edited when blnネジ is True and either rdo作図向き_1 is
            ' off or a leader line is used.
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        lbl穴数.Enabled = blnアリ1                          '穴数ラベル
        txt穴数.Enabled = blnアリ1                          '穴数テキスト入力
        lbl開始角度.Enabled = blnアリ1                      '開始角度ラベル
        txt開始角度.Enabled = blnアリ1                      '開始角度テキスト
        'チェック釦関連
        If rdo作図向き_1.Checked = True And blnネジ = True Then
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        chk上出力.Enabled = blnアリ1                        '上出力チェック釦
        chk下出力.Enabled = blnアリ1                        '下出力チェック釦
        ' The two flags are opposites here: with blnネジ True only btn基準点1_2 and the PCD inputs are
        ' enabled, otherwise only btn基準点1_1 is.
        If blnネジ = True Then
            blnアリ1 = True
            blnアリ2 = False
        Else
            blnアリ1 = False
            blnアリ2 = True
        End If
        btn基準点1_1.Enabled = blnアリ2                     '基準点１－１釦
        btn基準点1_2.Enabled = blnアリ1                     '基準点１－２釦
        lblPCD.Enabled = blnアリ1                           'PCDラベル
        txtPCD.Enabled = blnアリ1                           'PCDテキスト入力
        '基準点２
        If blnネジ = True Or cbo使用点数.SelectedIndex = 0 Then
            ' Load places grp出力方向 and grp基準点2 over each other, and these two flags are opposites,
            ' so exactly one of the two groups is visible at a time.
            blnアリ1 = True
            blnアリ2 = False
        Else
            blnアリ1 = False
            blnアリ2 = True
        End If
        grp出力方向.Visible = blnアリ1                      '出力方向グループ枠
        grp基準点2.Visible = blnアリ2                       '基準点２出力
        'グループ枠
        If rdo作図向き_1.Checked = True Then
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        grp出力方向.Enabled = blnアリ1                      '出力方向グループ枠
        grp基準点2.Enabled = blnアリ1                       '基準点２出力
        '基準点２釦
        If rdo作図向き_1.Checked = True And blnネジ = False And cbo使用点数.SelectedIndex = 1 Then
            ' btn基準点2 appears only when rdo作図向き_1 is checked, blnネジ is False and cbo使用点数 is at
            ' index 1, the second item added in load.
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        btn基準点2.Visible = blnアリ1                       'ネジ二つだから消す
        ' Only one reference-size combo is visible at a time. Index 5 shows the 皿ビス list and 6 the
        ' テーパ list. Index 7 shows a センター list chosen by cbo形状: 0 to 3 give A, 4 gives B and 5
        ' gives C. Any other index shows cbo基準サイズ.
        If cbo図形種類.SelectedIndex = 5 Then
            cbo基準サイズ_皿ビス.Visible = True
        Else
            cbo基準サイズ_皿ビス.Visible = False
        End If
        If cbo図形種類.SelectedIndex = 6 Then
            cbo基準サイズ_テーパ.Visible = True
        Else
            cbo基準サイズ_テーパ.Visible = False
        End If
        'cbo基準サイズ_センターA
        Select Case cbo図形種類.SelectedIndex
            Case 7
                Select Case cbo形状.SelectedIndex
                    Case 0 To 3
                        blnセンター = True
                    Case Else
                        blnセンター = False
                End Select
            Case Else
                blnセンター = False
        End Select
        cbo基準サイズ_センターA.Visible = blnセンター
        If cbo図形種類.SelectedIndex = 7 And cbo形状.SelectedIndex = 4 Then
            cbo基準サイズ_センターB.Visible = True
        Else
            cbo基準サイズ_センターB.Visible = False
        End If
        If cbo図形種類.SelectedIndex = 7 And cbo形状.SelectedIndex = 5 Then
            cbo基準サイズ_センターC.Visible = True
        Else
            cbo基準サイズ_センターC.Visible = False
        End If

        Select Case cbo図形種類.SelectedIndex
            Case 5, 6, 7
                cbo基準サイズ.Visible = False
            Case Else
                cbo基準サイズ.Visible = True
        End Select
        'ー寸法設定関連ー
        '基準線
        If chk基準線使用.Checked = True Then
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        lbl余分長さ.Enabled = blnアリ1                      '余分長さラベル
        txt余分長さ.Enabled = blnアリ1                      '余分長さテキスト入力
        '引出線
        If chk引出線使用.Checked = True Then
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        lbl引出線縦余分.Enabled = blnアリ1                  '引出線縦余分ラベル
        txt引出線縦余分.Enabled = blnアリ1                  '引出線縦余分テキスト入力
        lbl引出線横余分.Enabled = blnアリ1                  '引出線横余分ラベル
        txt引出線横余分.Enabled = blnアリ1                  '引出線横余分テキスト入力
        grp引出線方向.Enabled = blnアリ1                    '引出線方向グループ枠

        ' btn引出線 also needs cbo一括寸法 at index 0, which holds the 指定無し entry that load adds first.
        If chk引出線使用.Checked = True And cbo一括寸法.SelectedIndex = 0 Then
            blnアリ1 = True
        Else
            blnアリ1 = False
        End If
        btn引出線.Enabled = blnアリ1                        '引出線釦

        ' blnピッチ1 first marks types 0, 1 and 6. It is reused further down with a different
        ' meaning.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1, 6
                blnピッチ1 = True
            Case Else
                blnピッチ1 = False
        End Select
        'ピッチ表記（無し/並目/細目)　>   ON/OFF
        lblピッチ表記.Visible = blnピッチ1
        cboピッチ表記.Visible = blnピッチ1
        'ピッチ　テキスト　丸み数値　> ON/オフ
        lblピッチ.Visible = blnピッチ1
        'ネジ方向
        lblネジ方向表記.Visible = blnピッチ1
        cboネジ方向表記.Visible = blnピッチ1

        'キャンセル条件処理
        If chk引出線使用.Checked = False Then
            blnネジ方向2 = False                     'ネジ方向
        Else
            blnネジ方向2 = blnピッチ1                'ネジ方向
        End If
        lblネジ方向表記.Enabled = blnネジ方向2      'ネジ方向　ラベル
        cboネジ方向表記.Enabled = blnネジ方向2      'ネジ方向　表記
        ' For types 0 and 1 the thread-direction row moves 52 below the pitch row. For every other
        ' type it takes the pitch row's place, and the three assignments that follow hide the
        ' pitch controls, overriding what blnピッチ1 set above. Type 6 therefore shows the direction
        ' row without the pitch row.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 1
                blnネジ方向3 = True
                lblネジ方向表記.Top = lblピッチ表記.Top + 52     'ネジ方向　ラベル
                cboネジ方向表記.Top = cboピッチ表記.Top + 52     'ネジ方向　表記
            Case Else
                blnネジ方向3 = False
                lblネジ方向表記.Top = lblピッチ表記.Top          'ネジ方向　ラベル
                cboネジ方向表記.Top = cboピッチ表記.Top          'ネジ方向　表記
        End Select
        lblピッチ表記.Visible = blnネジ方向3                    'ピッチ　ラベル
        cboピッチ表記.Visible = blnネジ方向3                    'ピッチ　表記
        lblピッチ.Visible = blnネジ方向3

        If chk引出線使用.Checked = True And (cbo図形種類.SelectedIndex = 0 Or cbo図形種類.SelectedIndex = 1) Then
            blnピッチ = True
        Else
            blnピッチ = False
        End If
        lblピッチ表記.Enabled = blnピッチ        'ピッチ　ラベル
        cboピッチ表記.Enabled = blnピッチ        'ピッチ
        ' blnピッチ1 now means the pitch value itself can be edited: a leader line is used, the type
        ' is 0 or 1, and the notation is not gconピッチ表記_無し.
        If chk引出線使用.Checked = True And cboピッチ表記.SelectedIndex <> gconピッチ表記_無し _
        And (cbo図形種類.SelectedIndex = 0 Or cbo図形種類.SelectedIndex = 1) Then
            blnピッチ1 = True
        Else
            blnピッチ1 = False
        End If
        lblピッチ.Enabled = blnピッチ1        'ピッチ　ラベル
        lblピッチ_h.Enabled = blnピッチ1      'ピッチ　テキスト
        cboピッチ.Enabled = blnピッチ1
        'ラベル設定
        Select Case cbo図形種類.SelectedIndex
            Case 3
                lblネジ径.Text = "穴径"
            Case 4
                lblネジ径.Text = "沈め穴径"
            Case 5, 6, 7
                lblネジ径.Text = "テーパ穴径"
            Case Else
                lblネジ径.Text = "ネジ径"
        End Select
        Select Case cbo図形種類.SelectedIndex
            Case 1
                lblネジ深さ.Text = "長さ"
            Case 3
                lblネジ深さ.Text = "長さ"
            Case 4, 5
                lblネジ深さ.Text = "沈め深さ"
            Case 7
                lblネジ深さ.Text = "深さ"
            Case Else
                lblネジ深さ.Text = "ネジ深さ"
        End Select
        Select Case cbo図形種類.SelectedIndex
            Case 4, 5
                lbl下穴深さ.Text = "長さ"
            Case 7
                lbl下穴深さ.Text = "ドリル長さ"
            Case Else
                lbl下穴深さ.Text = "下穴深さ"
        End Select
        Select Case cbo図形種類.SelectedIndex
            Case 7
                lbl底径.Text = "ドリル径"
            Case Else
                lbl底径.Text = "下穴径"
        End Select
        ' Index 2 hides the ネジ径 and ネジ深さ inputs entirely.
        If cbo図形種類.SelectedIndex = 2 Then
            blnアリ1 = False
        Else
            blnアリ1 = True
        End If

        txtネジ径.Visible = blnアリ1                    'ネジ径　テキスト
        lblネジ径.Visible = blnアリ1                    'ネジ径　ラベル
        lblネジ深さ.Visible = blnアリ1                  'ネジ深さ　ラベル
        txtネジ深さ.Visible = blnアリ1                  'ネジ深さ　テキスト

        '有効化処理
        blnアリ1 = False
        Select Case cbo図形種類.SelectedIndex
            Case 0, 4
                If rdo作図向き_1.Checked = True Or chk引出線使用.Checked = True Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
            Case 1, 3, 6
                If rdo作図向き_1.Checked = True And (cbo使用点数.SelectedIndex = 0 Or rdo基準点2_1.Checked = True) Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
            Case 5
                blnアリ1 = True
            Case 7
                If rdo作図向き_1.Checked = True And (cbo使用点数.SelectedIndex = 0 Or rdo基準点2_1.Checked = True) Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
        End Select
        lblネジ深さ.Enabled = blnアリ1                    'ネジ深さ　ラベル
        txtネジ深さ.Enabled = blnアリ1                    'ネジ深さ　テキスト
        'ネジ径
        If cbo図形種類.SelectedIndex = 7 Then
            If rdo作図向き_1.Checked = False Or (cbo使用点数.SelectedIndex = 0 Or rdo基準点2_1.Checked = True) Then
                blnアリ1 = True
            Else
                blnアリ1 = False
            End If
        Else
            blnアリ1 = True
        End If
        lblネジ径.Enabled = blnアリ1                    'ネジ径　ラベル
        txtネジ径.Enabled = blnアリ1                    'ネジ径　テキスト
        ' Types 1 and 3 hide the 下穴深さ pair.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 2, 4, 5, 6, 7
                blnアリ1 = True
            Case Else
                blnアリ1 = False
        End Select
        lbl下穴深さ.Visible = blnアリ1
        txt下穴深さ.Visible = blnアリ1

        ' Indices 1 and 3 have no Case here, so they keep the False set by the previous Select.
        ' Their inputs are hidden in any case.
        Select Case cbo図形種類.SelectedIndex
            Case 0, 4
                If rdo作図向き_1.Checked = True And (cbo使用点数.SelectedIndex = 0 Or rdo基準点2_1.Checked = True) Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
            Case 2
                If rdo作図向き_1.Checked = True _
                And (cbo使用点数.SelectedIndex = 0 Or rdo基準点2_1.Checked = True) _
                Or rdo作図向き_1.Checked = False And chk引出線使用.Checked = True _
                Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
            Case 5, 6
                If rdo作図向き_1.Checked = True And (cbo使用点数.SelectedIndex = 0 Or rdo基準点2_1.Checked = True) Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
            Case 7
                If rdo作図向き_1.Checked = True Then
                    blnアリ1 = True
                Else
                    blnアリ1 = False
                End If
        End Select
        lbl下穴深さ.Enabled = blnアリ1            '下穴深さ　　ラベル
        txt下穴深さ.Enabled = blnアリ1            '下穴深さ　　テキスト

        ' Index 3 both hides and disables the 底径 pair, because one flag drives both properties.
        If cbo図形種類.SelectedIndex = 3 Then
            blnアリ1 = False
        Else
            blnアリ1 = True
        End If
        lbl底径.Visible = blnアリ1            '底径　　ラベル
        txt底径.Visible = blnアリ1            '底径　　テキスト

        lbl底径.Enabled = blnアリ1            '底径　　ラベル
        txt底径.Enabled = blnアリ1            '底径　　テキスト

        ' Each type gets fixed text-box positions. The labels are then placed against the boxes'
        ' left edges.
        Select Case cbo図形種類.SelectedIndex
            Case 5
                txtネジ深さ.Left = 280
                txt下穴深さ.Left = 305
            Case 7
                txtネジ深さ.Left = 315
                txt下穴深さ.Left = 340
            Case Else
                txtネジ深さ.Left = 305
                txt下穴深さ.Left = 315
        End Select
        'テキストがラベルより先だと被るから左位置
        lblネジ深さ.Left = txtネジ深さ.Left - lblネジ深さ.Width - 2
        lbl下穴深さ.Left = txt下穴深さ.Left - lbl下穴深さ.Width - 2

        Select Case cbo図形種類.SelectedIndex
            Case 1, 3, 5
                btn基準点2.Left = 404             'ネジ基準点２の左位置
            Case Else
                btn基準点2.Left = 420
        End Select

        ' Only index 6 shows the ネジ底径 pair, which load places at Left 225. txtネジ径 therefore moves
        ' to 100 to free that spot.
        If cbo図形種類.SelectedIndex = 6 Then
            lblネジ底径.Visible = True                  'ネジ底径　ラベル
            txtネジ底径.Visible = True                  'ネジ底径　テキスト
            txtネジ径.Left = 100
            txt底径.Left = 460
        Else
            lblネジ底径.Visible = False                 'ネジ底径　ラベル
            txtネジ底径.Visible = False                 'ネジ底径　テキスト
            txtネジ径.Left = 225
            txt底径.Left = 460
        End If
        'テキストがラベルより先だと被るから左位置
        lblネジ径.Left = txtネジ径.Left - lblネジ径.Width - 2
        lbl底径.Left = txt底径.Left - lbl底径.Width - 2
    End Sub
#End Region
#Region "   -   センター深さ変更   -   "
    ''' <summary>
    ''' 基準サイズをもとにセンター深さ変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub センター深さ変更()
        ' Derives msngネジ径 from msngネジ深さ, msng下穴深さ and msng底径, plus msngB型中間径 for cbo形状 4; センター径変更
        ' does the reverse. These fields must already hold current values. Above the pilot depth
        ' the cone grows in diameter by 2·tan(angle) per unit of depth.
        Dim sngB型下穴深さ As Single
        Dim sngテーパ角度 As Single
        ' Shape 4 has two cones. The 30° cone from msng底径 up to msngB型中間径 has a fixed height. The
        ' depth left over after that height and msng下穴深さ widens at 60°.
        If cbo形状.SelectedIndex = 4 Then
            'B型
            sngB型下穴深さ = (msngB型中間径 - msng底径) * 0.5 / Math.Tan(30 * (gconPi / 180))
            sngB型下穴深さ = msngネジ深さ - (sngB型下穴深さ + msng下穴深さ)
            msngネジ径 = msngB型中間径 + sngB型下穴深さ * Math.Tan(60 * (gconPi / 180)) * 2
        Else
            ' The angles are 30, 35, 37.5 and 45, chosen by cbo形状. An index with no Case leaves
            ' sngテーパ角度 at 0, and tan 0 makes msngネジ径 equal msng底径.
            Select Case cbo形状.SelectedIndex
                Case 0, 5
                    sngテーパ角度 = 30
                Case 1
                    sngテーパ角度 = 35
                Case 2
                    sngテーパ角度 = 37.5
                Case 3
                    sngテーパ角度 = 45
            End Select
            ' Example: 底径 2, ネジ深さ 5, 下穴深さ 3 and angle 30 give 2 + 2 × 0.57735 × 2 ≈ 4.3094.
            msngネジ径 = msng底径 + ((msngネジ深さ - msng下穴深さ) * Math.Tan(sngテーパ角度 * (gconPi / 180)) * 2)
        End If
        ' Rounds to three decimals by scaling by 1000 and back, so 4.3094 becomes 4309 and then
        ' 4.309. Math.Round defaults to round-half-to-even.
        msngネジ径 = Math.Round(msngネジ径 * 1000) * 0.001
        txtネジ径.Text = msngネジ径
    End Sub
#End Region
#Region "   -   センター径変更   -   "
    ''' <summary>
    ''' センター径をもとにセンター深さ変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub センター径変更()
        ' Reverse of センター深さ変更: derives msngネジ深さ from msngネジ径 by dividing the radial growth by
        ' tan(angle). Example at 30°: ネジ径 4.309, 底径 2 and 下穴深さ 3 give 3 + 1.1545 / 0.57735 ≈
        ' 4.9997, which rounds to 5.
        Dim sngB型下穴深さ As Single
        Dim sngテーパ角度 As Single
        If cbo形状.SelectedIndex = 4 Then
            'B型
            sngB型下穴深さ = (msngB型中間径 - msng底径) * 0.5 / Math.Tan(30 * (gconPi / 180))
            ' The depth is the pilot length, plus the fixed height of the 30° cone, plus the
            ' height of the 60° cone needed to grow from msngB型中間径 to msngネジ径.
            msngネジ深さ = msng下穴深さ + sngB型下穴深さ + ((msngネジ径 - msngB型中間径) * 0.5 / Math.Tan(60 * (gconPi / 180)))
        Else
            Select Case cbo形状.SelectedIndex
                Case 0, 5
                    sngテーパ角度 = 30
                Case 1
                    sngテーパ角度 = 35
                Case 2
                    sngテーパ角度 = 37.5
                Case 3
                    sngテーパ角度 = 45
            End Select

            msngネジ深さ = msng下穴深さ + ((msngネジ径 - msng底径) * 0.5 / Math.Tan(sngテーパ角度 * (gconPi / 180)))
        End If
        msngネジ深さ = Math.Round(msngネジ深さ * 1000) * 0.001
        txtネジ深さ.Text = msngネジ深さ
    End Sub
#End Region
#Region "   -   基準サイズ変更   -   "
    ''' <summary>
    ''' ネジのTextから寸法変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 基準サイズ変更()
        ' Fills the dimension fields from the global table for the current type and size, then
        ' rounds and shows them. Each table is indexed by the matching combo's SelectedIndex, so
        ' that combo needs a selection within the table. sngネジ径 is assigned only in the センター and
        ' ネジ branches. For types 5 and 6 it keeps its default 0, and that 0 becomes msng基準径.
        Dim sngネジ径 As Single
        Dim sngネジ下穴径 As Single
        Dim sng沈め穴径 As Single
        Dim sng沈め穴下径 As Single
        Dim sngテーパ角 As Single
        Dim sngB型中間径 As Single
        Select Case cbo図形種類.SelectedIndex
            ' For type 5 the table's ネジ径 becomes msng下穴深さ and msngネジ深さ is 0. msngヘッド径 keeps the
            ' head diameter.
            Case 5
                msngネジ径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngヘッド径
                msng底径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sng沈め穴下径
                msng下穴深さ = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngネジ径
                msngネジ深さ = 0
                msngヘッド径 = msngネジ径
            Case 6
                msngネジ径 = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sngテーパ穴径
                msngネジ底径 = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sngテーパ底径
                msngネジ深さ = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sngテーパ長さ
                msng底径 = gstuテーパプラグ(cbo基準サイズ_テーパ.SelectedIndex).sng下穴径
                ' The pilot depth is set 5 deeper than the taper length.
                msng下穴深さ = msngネジ深さ + 5
            Case 7
                Select Case cbo形状.SelectedIndex
                    Case 4
                        ' Shape 4: the height of the 30° cone up to the middle diameter is kept
                        ' whole. Only the height of the 60° upper cone is cut to two thirds. The
                        ' diameter is then recomputed from that shorter height, giving 中間径 +
                        ' (テーパ穴径 − 中間径) × 2/3.
                        sngネジ径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sngテーパ穴径
                        sngB型中間径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng中間径
                        msng底径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng下穴径
                        msng下穴深さ = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng下穴長さ
                        msngB型中間径 = sngB型中間径
                        'B型
                        Dim sng下穴B As Single
                        sng下穴B = (sngB型中間径 - msng底径) * 0.5 / Math.Tan(30 * (gconPi / 180))
                        Dim sng上下穴B As Single
                        sng上下穴B = (sngネジ径 - sngB型中間径) * 0.5 / Math.Tan(60 * (gconPi / 180))
                        sng上下穴B = (sng上下穴B * 2) / 3    '見た目の最小半径よりみため上が小さくなる
                        msngネジ径 = sngB型中間径 + sng上下穴B * Math.Tan(60 * (gconPi / 180)) * 2
                        msngネジ深さ = msng下穴深さ + sng下穴B + sng上下穴B
                    Case 5
                        sngネジ径 = gstuセンター穴C(cbo基準サイズ_センターC.SelectedIndex).sngテーパ穴径
                        msng底径 = gstuセンター穴C(cbo基準サイズ_センターC.SelectedIndex).sng下穴径
                        msng下穴深さ = gstuセンター穴C(cbo基準サイズ_センターC.SelectedIndex).sng下穴長さ
                        Dim sng下穴C As Single
                        ' The height is computed from the table diameter and converted back with
                        ' the same tan 30°. msngネジ径 therefore returns to the table's テーパ穴径, apart
                        ' from rounding, and no 2/3 cut applies.
                        sng下穴C = (sngネジ径 - msng底径) * 0.5 / Math.Tan(30 * (gconPi / 180))
                        msngネジ径 = msng底径 + sng下穴C * Math.Tan(30 * (gconPi / 180)) * 2
                        msngネジ深さ = msng下穴深さ + sng下穴C
                    Case Else
                        msng底径 = gstuセンター穴A(cbo基準サイズ_センターA.SelectedIndex).sng下穴径
                        msng下穴深さ = gstuセンター穴A(cbo基準サイズ_センターA.SelectedIndex).sng下穴長さ
                        sngネジ径 = gstuセンター穴A(cbo基準サイズ_センターA.SelectedIndex).sngテーパ穴径
                        Select Case cbo形状.SelectedIndex
                            Case 0
                                sngテーパ角 = 30
                            Case 1
                                sngテーパ角 = 35
                            Case 2
                                sngテーパ角 = 37.5
                            Case 3
                                sngテーパ角 = 45
                        End Select
                        Dim sng下穴 As Single
                        ' Example: テーパ穴径 5, 下穴径 2 and angle 30 give a height of 1.5 / 0.57735 ≈
                        ' 2.598, which is cut to 1.732. That yields msngネジ径 = 2 + 1.732 × 0.57735
                        ' × 2 ≈ 4 and msngネジ深さ = 下穴長さ + 1.732.
                        sng下穴 = (sngネジ径 - msng底径) * 0.5 / Math.Tan(sngテーパ角 * (gconPi / 180))
                        sng下穴 = (sng下穴 * 2) / 3    '見た目の最小半径よりみため上が小さくなる
                        msngネジ径 = msng底径 + sng下穴 * Math.Tan(sngテーパ角 * (gconPi / 180)) * 2
                        msngネジ深さ = msng下穴深さ + sng下穴
                End Select
            Case Else
                'ネジ系
                sngネジ径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sngネジ径
                sngネジ下穴径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sng下穴径
                sng沈め穴径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sng沈め穴径
                sng沈め穴下径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sng沈め穴下径
                ' Types 0 to 2 use the nominal diameter as the thread depth and 1.5 times it as
                ' the pilot depth; a diameter of 8 gives 8 and 12. Type 3 sets only the diameter
                ' and depth, leaving msng底径 and msng下穴深さ as they were. Type 4 uses ネジ径 + 1 as the
                ' depth and twice that as the lower length.
                Select Case cbo図形種類.SelectedIndex
                    Case 0 To 2
                        msngネジ径 = sngネジ径
                        msng底径 = sngネジ下穴径
                        msngネジ深さ = sngネジ径
                        msng下穴深さ = sngネジ径 * 1.5
                    Case 3
                        msngネジ径 = sng沈め穴下径
                        msngネジ深さ = sngネジ径
                    Case 4
                        msngネジ径 = sng沈め穴径
                        msngネジ深さ = sngネジ径 + 1
                        msng底径 = sng沈め穴下径
                        msng下穴深さ = msngネジ深さ * 2
                End Select
        End Select
        ' msngネジ底径 is loaded only for type 6, but it is rounded and shown for every type, so other
        ' types show the value it last held.
        msng基準径 = sngネジ径
        'すべてのパラメーター
        msng基準径 = Math.Round(msng基準径 * 1000) * 0.001
        msngネジ深さ = Math.Round(msngネジ深さ * 1000) * 0.001
        msngネジ径 = Math.Round(msngネジ径 * 1000) * 0.001
        msngネジ底径 = Math.Round(msngネジ底径 * 1000) * 0.001
        msng底径 = Math.Round(msng底径 * 1000) * 0.001
        msng下穴深さ = Math.Round(msng下穴深さ * 1000) * 0.001
        '値をテキストに表示
        txtネジ深さ.Text = msngネジ深さ
        txtネジ径.Text = msngネジ径
        txtネジ底径.Text = msngネジ底径
        txt底径.Text = msng底径
        txt下穴深さ.Text = msng下穴深さ
    End Sub
#End Region
#Region "   -   メートル細目ピッチ   -   "
    ''' <summary>
    ''' ピッチ寸法を求める
    ''' </summary>
    ''' <remarks>下記4ケースを同時に行う　戻るボタンで保存する</remarks>
    Private Sub メートル細目ピッチ()
        'ケース１　細目ピッチ　t  
        'ケース２　複数ピッチ　t
        'ケース３　細目ピッチ　t=0  
        'ケース４　複数ピッチ　t=0
        Select Case cbo図形種類.SelectedIndex
            ' Only types 0 and 1 show a pitch, with hard-coded values for each cbo基準サイズ index. A
            ' single pitch goes into lblピッチ_h. Several pitches go into cboピッチ, and bytCom holds
            ' their count. Load places cboピッチ on top of lblピッチ_h, and for these types the end of
            ' this Case shows exactly one of the two.
            Case 0, 1
                Dim bytCom As Byte     　'比較位置
                mbln複数ピッチ = False
                'ピッチ複数使用判定初期設定
                bytCom = 0
                '項目を一旦リセット
                cboピッチ.Items.Clear()
                '細目ピッチ設定始まり
                If cboピッチ表記.SelectedIndex = gconピッチ表記_細目ネジ Then
                    ' A size index outside 0 to 17 matches no Case. lblピッチ_h then keeps its
                    ' previous text, and no list is built.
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
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("1")
                            cboピッチ.Items.Add("0.75")
                            bytCom = 2
                        Case 6
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("1.25")
                            cboピッチ.Items.Add("1")
                            cboピッチ.Items.Add("0.75")
                            bytCom = 3
                        Case 7
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("1.5")
                            cboピッチ.Items.Add("1.25")
                            cboピッチ.Items.Add("1")
                            bytCom = 3
                        Case 8, 9
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("1.5")
                            cboピッチ.Items.Add("1")
                            bytCom = 2
                        Case 10 To 14
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("2")
                            cboピッチ.Items.Add("1.5")
                            cboピッチ.Items.Add("1")
                            bytCom = 3
                        Case 15
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("3")
                            cboピッチ.Items.Add("2")
                            cboピッチ.Items.Add("1.5")
                            cboピッチ.Items.Add("1")
                            bytCom = 4
                        Case 16, 17
                            mbln複数ピッチ = True
                            cboピッチ.Items.Add("3")
                            cboピッチ.Items.Add("2")
                            cboピッチ.Items.Add("1.5")
                            bytCom = 3
                    End Select
                Else
                    '並目ピッチ設定始まり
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
                        Case 10 To 12
                            lblピッチ_h.Text = 2.5
                        Case 13, 14
                            lblピッチ_h.Text = 3
                        Case 15, 16
                            lblピッチ_h.Text = 3.5
                        Case 17
                            lblピッチ_h.Text = 4
                    End Select
                End If
                If mbln複数ピッチ = True Then
                    ' A stored choice beyond the new list is reset to the first item, which keeps
                    ' SelectedIndex in range. Example: a saved 2 with size 5's two-item list
                    ' (bytCom 2) becomes 0.
                    If bytCom <= mintピッチ選択 Then mintピッチ選択 = 0
                    cboピッチ.SelectedIndex = mintピッチ選択
                    cboピッチ.Visible = True
                    lblピッチ_h.Visible = False
                Else
                    cboピッチ.Visible = False
                    lblピッチ_h.Visible = True
                End If
            Case Else
                cboピッチ.Visible = False
                lblピッチ_h.Visible = False
        End Select
    End Sub
#End Region
#End Region
#Region "   -  戻る処理時   -   "
    ''' <summary>
    ''' 現在の状態のデータを保存してメニューに戻る。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        'カーソルを砂時計にする
        Me.Cursor = Cursors.WaitCursor
        データ書込()                 ' データの書き込み処理
        基準点書込()
        ' Data and reference points are written before the menu form is created. The menu is shown
        ' modeless, and then this form closes.
        Dim win As New frmメインメニュー
        win.Show()                  ' メインメニュー表示（モードレスで）
        Me.Close()                  ' 自身を閉じる
    End Sub
#End Region
#Region "   -   Form_Load   -   "
    ''' <summary>
    ''' フォームの初期設定処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The HelpProvider ties F1 on this form to a fixed topic in kurara.chm, found in the
        ' startup folder.
        Dim HPrvMain As New HelpProvider
        Dim i As Integer

        'ヘルプファイルを自身に関連づける
        HPrvMain.HelpNamespace = Application.StartupPath & "\kurara.chm"
        HPrvMain.SetHelpNavigator(Me, HelpNavigator.TopicId)
        HPrvMain.SetHelpKeyword(Me, "110000")
        'コンボボックス内容の設定
        cbo一括寸法.Items.Add("指定無し")    '一括寸法名称のリスト
        ' With a count of zero the bound is −1, so the loop does not run. An Integer counter covers
        ' every count a Byte can hold.
        For i = 0 To gbyt一括寸法数 - 1
            cbo一括寸法.Items.Add(gstu一括寸法(i).str名称)
        Next

        ' Each list is filled in the order of its global array, because combo SelectedIndex values
        ' are later used directly as indices into these arrays.
        For i = 0 To gbytネジ種類数 - 1
            cbo図形種類.Items.Add(gstrネジ種類(i))
        Next
        ' 状態変更 treats index 0 as one point and index 1 as two points.
        cbo使用点数.Items.Add("1")
        cbo使用点数.Items.Add("2")
        For i = 0 To gbytネジサイズ数 - 1
            ' Each entry is "M" followed by the diameter, so a diameter of 8 shows as M8.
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
        ' The order matters: SelectedIndex is compared with the gconピッチ表記 constants in 状態変更 and
        ' メートル細目ピッチ.
        With cboピッチ表記.Items
            .Add("無し")
            .Add("並目ネジ")
            .Add("細目ネジ")
        End With
        'ネジ方向
        With cboネジ方向表記.Items
            .Add("無し")
            .Add("右ネジ")
            .Add("左ネジ")
        End With
        'オブジェクト位置
        cbo基準サイズ_皿ビス.Left = cbo基準サイズ.Left
        cbo基準サイズ_テーパ.Left = cbo基準サイズ.Left
        cbo基準サイズ_センターB.Left = cbo基準サイズ.Left
        cbo基準サイズ_センターC.Left = cbo基準サイズ.Left
        ' Left 225 is the spot txtネジ径 leaves free when 状態変更 moves it to 100 for type 6.
        txtネジ底径.Left = 225
        lblネジ底径.Left = txtネジ底径.Left - lblネジ底径.Width - 2

        ' grp基準点2 sits over grp出力方向, 16 units further left, and 状態変更 shows one or the other.
        grp基準点2.Left = grp出力方向.Left - 16
        grp基準点2.Top = grp出力方向.Top

        cbo基準サイズ_皿ビス.Top = cbo基準サイズ.Top
        cbo基準サイズ_テーパ.Top = cbo基準サイズ.Top
        cbo基準サイズ_センターB.Top = cbo基準サイズ_センターA.Top
        cbo基準サイズ_センターC.Top = cbo基準サイズ_センターA.Top
        'Ｍ細目ピッチ情報
        cboピッチ.Top = lblピッチ_h.Top
        cboピッチ.Left = lblピッチ_h.Left
        lbl形状.Top = cbo基準サイズ.Top + 4
        cbo形状.Top = cbo基準サイズ.Top

        ' The connection string is set before データ読込 reads the saved settings.
        Connection.ConnectionString = gstr接続文字列        ' 接続文字列の設定
        ' 全体を対象とする
        mstrTarget = ""
        データ読込(False)
        状態変更()          'データの読み込みは一度全てを読み込んでまとめて処理
        メートル細目ピッチ()
        ' These lines index the tables by the loaded selections, so データ読込 must leave each of these
        ' combos with an item selected; an index of -1 would fall outside the array.
        msngヘッド径 = gstuネジサイズ皿ビス(cbo基準サイズ_皿ビス.SelectedIndex).sngヘッド径
        msng基準径 = gstuネジサイズ(cbo基準サイズ.SelectedIndex).sngネジ径
        'センター穴だけのパラメータ
        msngB型中間径 = gstuセンター穴B(cbo基準サイズ_センターB.SelectedIndex).sng中間径

        mbln編集中 = False  'データ読み込み時は全て設定上は、代入されているので読込終了ここで解除する
        'カーソルを元に戻す
        Me.Cursor = Cursors.Default
    End Sub
#End Region
End Class
