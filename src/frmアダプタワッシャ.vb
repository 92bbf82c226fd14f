''' <summary>
''' Collects the settings for one adapter washer, previews them as a sketch on the form, and sends
''' the washer outline to the CAD side as line commands. The size comes from a fixed table of 38
''' entries indexed by the combo box, so the combo index and array index are the same number.
''' Settings are read from the TM_アダプタワッシャ row with 作図番号 = 1 at load and written back there before
''' drawing or leaving; 初期化 reads the row with 作図番号 = 0 instead. mblnイベント停止 keeps 変更 from reacting
''' while データ読込 sets the controls, so the code that loads data refreshes the labels, button position
''' and preview itself. Drawing places the washer against the shared reference point in bas共通変数 and
''' can move that point's X to the far face afterwards.
''' </summary>
Public Class frmアダプタワッシャ

    '**********************************************************************
    '*     frmアダプタワッシャ.frm
    '*     アダプタワッシャ作成
    '*
    '*     Ver 1.0.0   2008/7/2
    '*     Ver 1.5.6   2014/10/13   基準点指定の入力方法変更
    '**********************************************************************
    Private Connection As New OleDb.OleDbConnection               'データベースコントロール用
    ''' <summary>
    ''' Starts True so that change events raised while the controls are first set up, and while
    ''' データ読込 fills them from the table, are ignored; データ読込 clears it only after all four controls
    ''' have been set.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True                                '選択変更イベントを停止するフラグ
    Private mbln編集中 As Boolean = False
    Private mstrTarget As String
    ''' <summary>
    ''' One row of the size table. 外径, 内径 and 斜め径 are full extents that btn作図 halves and places
    ''' above and below the reference Y; 幅 is the thickness along X and is used unhalved.
    ''' </summary>
    Private Structure アダプタワッシャ寸法
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng斜め径 As Single
        Dim sng幅 As Single
    End Structure
    ''' <summary>
    ''' Bound 37 gives 38 entries, 0 to 37, which must match the For loop that fills cbo基準サイズ
    ''' because SelectedIndex is used directly as the array index everywhere.
    ''' </summary>
    Private mstuアダプタワッシャ寸法(37) As アダプタワッシャ寸法

    'No 呼び  d    D    d1
    '00     M21    10   21    13.5    T = 1
    '01     25     12   25    17      T = 1
    '02     28     15   28    21      T = 1
    '03     32     17   32    24      T = 1
    '04     36     20   36    26      T = 1
    '05     42     25   42    32      T = 1.2
    '06     49     30   49    38      T = 1.2
    '07     57     35   57    44      T = 1.2
    '08     62     40   62    50      T = 1.2
    '09     69     45   69    56      T = 1.2
    '10     74     50   74    61      T = 1.2
    '11     81     55   81    67      T = 1.2
    '12     86     60   86    73      T = 1.5
    '13     92     65   92    79      T = 1.5
    '14     98     70   98    85      T = 1.5
    '15     104    75   104   90      T = 1.5
    '16     112    80   112   95      T = 1.8
    '17     119    85   119   102     T = 1.8
    '18     126    90   126   108     T = 1.8
    '19     133    95   133   113     T = 1.8
    '20     142    100  142   120     T = 1.8
    '21     145    105  145   126     T = 1.8
    '22     154    110  154   133     T = 1.8
    '23     159    115  159   137     T = 2
    '24     164    120  164   138     T = 2
    '25     170    125  170   148     T = 2
    '26     175    130  175   149     T = 2
    '27     185    135  185   160     T = 2
    '28     192    140  192   160     T = 2
    '29     202    145  202   171     T = 2
    '30     205    150  205   171     T = 2
    '31     212    155  212   182     T = 2.5
    '32     217    160  217   182     T = 2.5
    '33     222    165  222   193     T = 2.5
    '34     232    170  232   193     T = 2.5
    '35     242    180  242   203     T = 2.5
    '36     252    190  252   214     T = 2.5
    '37     262    200  262   226     T = 2.5

    Private Sub frmLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here: the table must be filled before the combo is built from it, and the
        ' combo must hold its items before データ読込 sets SelectedIndex from the stored 基準サイズ.
        Dim hlp As New HelpProvider
        ' F1 on the form opens the help file in the startup folder at the topic whose id is given
        ' as the keyword.
        hlp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        hlp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        hlp.SetHelpKeyword(Me, "102050")

        'アダプタワッシャ寸法設定
        mstuアダプタワッシャ寸法(0).sng外径 = 21
        ' Values repeat the table in the header comment, with 幅 taken from its T column; adding a
        ' size means changing this list, the array bound and the loop bound together.
        mstuアダプタワッシャ寸法(0).sng内径 = 10
        mstuアダプタワッシャ寸法(0).sng斜め径 = 13.5
        mstuアダプタワッシャ寸法(0).sng幅 = 1
        mstuアダプタワッシャ寸法(1).sng外径 = 25
        mstuアダプタワッシャ寸法(1).sng内径 = 12
        mstuアダプタワッシャ寸法(1).sng斜め径 = 17
        mstuアダプタワッシャ寸法(1).sng幅 = 1
        mstuアダプタワッシャ寸法(2).sng外径 = 28
        mstuアダプタワッシャ寸法(2).sng内径 = 15
        mstuアダプタワッシャ寸法(2).sng斜め径 = 21
        mstuアダプタワッシャ寸法(2).sng幅 = 1
        mstuアダプタワッシャ寸法(3).sng外径 = 32
        mstuアダプタワッシャ寸法(3).sng内径 = 17
        mstuアダプタワッシャ寸法(3).sng斜め径 = 24
        mstuアダプタワッシャ寸法(3).sng幅 = 1
        mstuアダプタワッシャ寸法(4).sng外径 = 36
        mstuアダプタワッシャ寸法(4).sng内径 = 20
        mstuアダプタワッシャ寸法(4).sng斜め径 = 26
        mstuアダプタワッシャ寸法(4).sng幅 = 1
        mstuアダプタワッシャ寸法(5).sng外径 = 42
        mstuアダプタワッシャ寸法(5).sng内径 = 25
        mstuアダプタワッシャ寸法(5).sng斜め径 = 32
        mstuアダプタワッシャ寸法(5).sng幅 = 1.2
        mstuアダプタワッシャ寸法(6).sng外径 = 49
        mstuアダプタワッシャ寸法(6).sng内径 = 30
        mstuアダプタワッシャ寸法(6).sng斜め径 = 38
        mstuアダプタワッシャ寸法(6).sng幅 = 1.2
        mstuアダプタワッシャ寸法(7).sng外径 = 57
        mstuアダプタワッシャ寸法(7).sng内径 = 35
        mstuアダプタワッシャ寸法(7).sng斜め径 = 44
        mstuアダプタワッシャ寸法(7).sng幅 = 1.2
        mstuアダプタワッシャ寸法(8).sng外径 = 62
        mstuアダプタワッシャ寸法(8).sng内径 = 40
        mstuアダプタワッシャ寸法(8).sng斜め径 = 50
        mstuアダプタワッシャ寸法(8).sng幅 = 1.2
        mstuアダプタワッシャ寸法(9).sng外径 = 69
        mstuアダプタワッシャ寸法(9).sng内径 = 45
        mstuアダプタワッシャ寸法(9).sng斜め径 = 56
        mstuアダプタワッシャ寸法(9).sng幅 = 1.2
        mstuアダプタワッシャ寸法(10).sng外径 = 74
        mstuアダプタワッシャ寸法(10).sng内径 = 50
        mstuアダプタワッシャ寸法(10).sng斜め径 = 61
        mstuアダプタワッシャ寸法(10).sng幅 = 1.2
        mstuアダプタワッシャ寸法(11).sng外径 = 81
        mstuアダプタワッシャ寸法(11).sng内径 = 55
        mstuアダプタワッシャ寸法(11).sng斜め径 = 67
        mstuアダプタワッシャ寸法(11).sng幅 = 1.2
        mstuアダプタワッシャ寸法(12).sng外径 = 86
        mstuアダプタワッシャ寸法(12).sng内径 = 60
        mstuアダプタワッシャ寸法(12).sng斜め径 = 73
        mstuアダプタワッシャ寸法(12).sng幅 = 1.5
        mstuアダプタワッシャ寸法(13).sng外径 = 92
        mstuアダプタワッシャ寸法(13).sng内径 = 65
        mstuアダプタワッシャ寸法(13).sng斜め径 = 79
        mstuアダプタワッシャ寸法(13).sng幅 = 1.5
        mstuアダプタワッシャ寸法(14).sng外径 = 98
        mstuアダプタワッシャ寸法(14).sng内径 = 70
        mstuアダプタワッシャ寸法(14).sng斜め径 = 85
        mstuアダプタワッシャ寸法(14).sng幅 = 1.5
        mstuアダプタワッシャ寸法(15).sng外径 = 104
        mstuアダプタワッシャ寸法(15).sng内径 = 75
        mstuアダプタワッシャ寸法(15).sng斜め径 = 90
        mstuアダプタワッシャ寸法(15).sng幅 = 1.5
        mstuアダプタワッシャ寸法(16).sng外径 = 112
        mstuアダプタワッシャ寸法(16).sng内径 = 80
        mstuアダプタワッシャ寸法(16).sng斜め径 = 95
        mstuアダプタワッシャ寸法(16).sng幅 = 1.8
        mstuアダプタワッシャ寸法(17).sng外径 = 119
        mstuアダプタワッシャ寸法(17).sng内径 = 85
        mstuアダプタワッシャ寸法(17).sng斜め径 = 102
        mstuアダプタワッシャ寸法(17).sng幅 = 1.8
        mstuアダプタワッシャ寸法(18).sng外径 = 126
        mstuアダプタワッシャ寸法(18).sng内径 = 90
        mstuアダプタワッシャ寸法(18).sng斜め径 = 108
        mstuアダプタワッシャ寸法(18).sng幅 = 1.8
        mstuアダプタワッシャ寸法(19).sng外径 = 133
        mstuアダプタワッシャ寸法(19).sng内径 = 95
        mstuアダプタワッシャ寸法(19).sng斜め径 = 113
        mstuアダプタワッシャ寸法(19).sng幅 = 1.8
        mstuアダプタワッシャ寸法(20).sng外径 = 142
        mstuアダプタワッシャ寸法(20).sng内径 = 100
        mstuアダプタワッシャ寸法(20).sng斜め径 = 120
        mstuアダプタワッシャ寸法(20).sng幅 = 1.8
        mstuアダプタワッシャ寸法(21).sng外径 = 145
        mstuアダプタワッシャ寸法(21).sng内径 = 105
        mstuアダプタワッシャ寸法(21).sng斜め径 = 126
        mstuアダプタワッシャ寸法(21).sng幅 = 1.8
        mstuアダプタワッシャ寸法(22).sng外径 = 154
        mstuアダプタワッシャ寸法(22).sng内径 = 110
        mstuアダプタワッシャ寸法(22).sng斜め径 = 133
        mstuアダプタワッシャ寸法(22).sng幅 = 1.8
        mstuアダプタワッシャ寸法(23).sng外径 = 159
        mstuアダプタワッシャ寸法(23).sng内径 = 115
        mstuアダプタワッシャ寸法(23).sng斜め径 = 137
        mstuアダプタワッシャ寸法(23).sng幅 = 2
        mstuアダプタワッシャ寸法(24).sng外径 = 164
        mstuアダプタワッシャ寸法(24).sng内径 = 120
        mstuアダプタワッシャ寸法(24).sng斜め径 = 138
        mstuアダプタワッシャ寸法(24).sng幅 = 2
        mstuアダプタワッシャ寸法(25).sng外径 = 170
        mstuアダプタワッシャ寸法(25).sng内径 = 125
        mstuアダプタワッシャ寸法(25).sng斜め径 = 148
        mstuアダプタワッシャ寸法(25).sng幅 = 2
        mstuアダプタワッシャ寸法(26).sng外径 = 175
        mstuアダプタワッシャ寸法(26).sng内径 = 130
        mstuアダプタワッシャ寸法(26).sng斜め径 = 149
        mstuアダプタワッシャ寸法(26).sng幅 = 2
        mstuアダプタワッシャ寸法(27).sng外径 = 185
        mstuアダプタワッシャ寸法(27).sng内径 = 135
        mstuアダプタワッシャ寸法(27).sng斜め径 = 160
        mstuアダプタワッシャ寸法(27).sng幅 = 2
        mstuアダプタワッシャ寸法(28).sng外径 = 192
        mstuアダプタワッシャ寸法(28).sng内径 = 140
        mstuアダプタワッシャ寸法(28).sng斜め径 = 160
        mstuアダプタワッシャ寸法(28).sng幅 = 2
        mstuアダプタワッシャ寸法(29).sng外径 = 202
        mstuアダプタワッシャ寸法(29).sng内径 = 145
        mstuアダプタワッシャ寸法(29).sng斜め径 = 171
        mstuアダプタワッシャ寸法(29).sng幅 = 2
        mstuアダプタワッシャ寸法(30).sng外径 = 205
        mstuアダプタワッシャ寸法(30).sng内径 = 150
        mstuアダプタワッシャ寸法(30).sng斜め径 = 171
        mstuアダプタワッシャ寸法(30).sng幅 = 2
        mstuアダプタワッシャ寸法(31).sng外径 = 212
        mstuアダプタワッシャ寸法(31).sng内径 = 155
        mstuアダプタワッシャ寸法(31).sng斜め径 = 182
        mstuアダプタワッシャ寸法(31).sng幅 = 2.5
        mstuアダプタワッシャ寸法(32).sng外径 = 217
        mstuアダプタワッシャ寸法(32).sng内径 = 160
        mstuアダプタワッシャ寸法(32).sng斜め径 = 182
        mstuアダプタワッシャ寸法(32).sng幅 = 2.5
        mstuアダプタワッシャ寸法(33).sng外径 = 222
        mstuアダプタワッシャ寸法(33).sng内径 = 165
        mstuアダプタワッシャ寸法(33).sng斜め径 = 193
        mstuアダプタワッシャ寸法(33).sng幅 = 2.5
        mstuアダプタワッシャ寸法(34).sng外径 = 232
        mstuアダプタワッシャ寸法(34).sng内径 = 170
        mstuアダプタワッシャ寸法(34).sng斜め径 = 193
        mstuアダプタワッシャ寸法(34).sng幅 = 2.5
        mstuアダプタワッシャ寸法(35).sng外径 = 242
        mstuアダプタワッシャ寸法(35).sng内径 = 180
        mstuアダプタワッシャ寸法(35).sng斜め径 = 203
        mstuアダプタワッシャ寸法(35).sng幅 = 2.5
        mstuアダプタワッシャ寸法(36).sng外径 = 252
        mstuアダプタワッシャ寸法(36).sng内径 = 190
        mstuアダプタワッシャ寸法(36).sng斜め径 = 214
        mstuアダプタワッシャ寸法(36).sng幅 = 2.5
        mstuアダプタワッシャ寸法(37).sng外径 = 262
        mstuアダプタワッシャ寸法(37).sng内径 = 200
        mstuアダプタワッシャ寸法(37).sng斜め径 = 226
        mstuアダプタワッシャ寸法(37).sng幅 = 2.5

        'Comboに寸法のリストを格納
        Dim i As Byte
        ' Each item reads "M" + 内径, "AN" + two-digit index, then 外径×内径×幅; for index 5 this gives
        ' "M25 AN05 42×25×1.2".
        For i = 0 To 37
            cbo基準サイズ.Items.Add("M" & mstuアダプタワッシャ寸法(i).sng内径 & " AN" & Format(i, "00") & " " & mstuアダプタワッシャ寸法(i).sng外径 & "×" & mstuアダプタワッシャ寸法(i).sng内径 & "×" & mstuアダプタワッシャ寸法(i).sng幅)
        Next

        'データベース接続
        Connection.ConnectionString = gstr接続文字列

        mstrTarget = ""

        'データ読込み
        データ読込(False)

        状態変更()

        ' Set here because the SelectedIndexChanged raised inside データ読込 was ignored; "0.####"
        ' prints at most four decimals and drops trailing zeros, so 1.2 shows as "1.2" and 21 as
        ' "21".
        lbl外径_h.Text = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng外径.ToString("0.####")
        lbl内径_h.Text = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng内径.ToString("0.####")
        lbl幅_h.Text = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng幅.ToString("0.####")

        mbln編集中 = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads one settings row into the controls: 作図番号 0 holds the defaults used by 初期化, 1 holds the
    ''' last saved settings. Only the first row of the result is used, so the row must exist; an
    ''' empty result makes DataView(0) throw, and the Catch then ends the program.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim Rs As New DataSet
        Dim DataAdapter As New OleDb.OleDbDataAdapter
        Dim DataView As New DataView
        Dim NewData As DataRowView
        Dim lng作図番号 As Long
        ' Raised before any control is touched, so the CheckedChanged and SelectedIndexChanged
        ' events fired below do nothing in 変更.
        mblnイベント停止 = True
        Try
            If bln初期化 = True Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            ' The Long is concatenated into the SQL, giving for example "WHERE 作図番号 = 1".
            DataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_アダプタワッシャ WHERE 作図番号 = " & lng作図番号, Connection)
            DataAdapter.Fill(Rs, "TM_アダプタワッシャ")
            DataView.Table = Rs.Tables("TM_アダプタワッシャ")
            NewData = DataView(0)
            ' Each stored Boolean picks a button of its pair: True checks the _1 button and False
            ' the _2 button, the same meaning データ書込 uses when it stores _1.Checked.
            If NewData("基準点1") = True Then rdo基準点1_1.Checked = True Else rdo基準点1_2.Checked = True
            If NewData("ワッシャの向き") = True Then rdoワッシャの向き_1.Checked = True Else rdoワッシャの向き_2.Checked = True
            ' The stored value is the combo index, so it must lie in 0 to 37 for the array lookups
            ' that follow.
            cbo基準サイズ.SelectedIndex = CInt(NewData("基準サイズ"))
            ' chk基準点移動 is not handled by 変更, so setting it has no side effects.
            chk基準点移動.Checked = NewData("基準点移動")

            ' Reached only if every field loaded; on failure the Catch ends the program, so the
            ' flag is never left set in a running form.
            mblnイベント停止 = False

        Catch ex As Exception
            ' End stops the whole application at once, without the form's normal closing steps.
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Saves the current control states into the 作図番号 = 1 row so the next load restores them; it is
    ''' called before drawing and before returning to the menu.
    ''' </summary>
    Private Sub データ書込()
        Dim Rs As New DataSet
        Dim DataAdapter As New OleDb.OleDbDataAdapter
        Dim DataView As New DataView
        Dim CommandBuilder As New OleDb.OleDbCommandBuilder
        Dim NewData As DataRowView
        Try
            DataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM TM_アダプタワッシャ WHERE 作図番号 = 1;", Connection)
            DataAdapter.Fill(Rs, "TM_アダプタワッシャ")
            DataView.Table = Rs.Tables("TM_アダプタワッシャ")
            ' Like データ読込, this assumes the row exists and edits it in place rather than adding
            ' one.
            NewData = DataView(0)

            ' Booleans and index are stored in the form データ読込 reads back: _1.Checked for each
            ' radio pair and the 0 to 37 combo index.
            NewData("基準点1") = rdo基準点1_1.Checked
            NewData("ワッシャの向き") = rdoワッシャの向き_1.Checked
            NewData("基準サイズ") = cbo基準サイズ.SelectedIndex
            NewData("基準点移動") = chk基準点移動.Checked

            ' The command builder creates the UPDATE from the adapter's SELECT, so it has to be
            ' attached before Update is called; that needs the table to have a primary key.
            CommandBuilder.DataAdapter = DataAdapter
            DataAdapter.Update(Rs, "TM_アダプタワッシャ")

        Catch ex As Exception
            Result = MsgBox(ex.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
    ''' <summary>
    ''' Enter (character code 13) moves focus to the next input through タブ管理; marking it Handled
    ''' stops the control from processing the key itself. Other keys pass through unchanged.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdo基準点1_1.KeyPress, rdo基準点1_2.KeyPress, rdoワッシャの向き_1.KeyPress, rdoワッシャの向き_2.KeyPress, cbo基準サイズ.KeyPress, chk基準点移動.KeyPress

        Dim s As Short = Asc(e.KeyChar)
        If s = 13 Then          'Enterキーが押された場合
            タブ管理(sender)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Focus cycles: reference point pair, then orientation pair, then size combo, then the move
    ''' checkbox, then back to the reference point pair. For a radio pair it focuses the button that
    ''' is already checked.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As Object)
        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            If rdoワッシャの向き_1.Checked = True Then
                rdoワッシャの向き_1.Focus()
            Else
                rdoワッシャの向き_2.Focus()
            End If
        ElseIf sender Is rdoワッシャの向き_1 Or sender Is rdoワッシャの向き_2 Then
            cbo基準サイズ.Focus()
        ElseIf sender Is cbo基準サイズ Then
            chk基準点移動.Focus()
        ElseIf sender Is chk基準点移動 Then
            If rdo基準点1_1.Checked = True Then
                rdo基準点1_1.Focus()
            Else
                rdo基準点1_2.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reacts to user changes only while mblnイベント停止 is False. Reference point buttons move btn基準点1
    ''' and repaint, orientation buttons only repaint, and the size combo refreshes the three
    ''' dimension labels. btn初期化 also calls this directly with the combo as sender.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo基準点1_1.CheckedChanged, rdo基準点1_2.CheckedChanged, rdoワッシャの向き_1.CheckedChanged, rdoワッシャの向き_2.CheckedChanged, cbo基準サイズ.SelectedIndexChanged

        If mblnイベント停止 = False Then

            If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
                状態変更()
            End If

            If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Or _
                sender Is rdoワッシャの向き_1 Or sender Is rdoワッシャの向き_2 Then
                ' Invalidate queues a Paint so frmPaint redraws the sketch with the new choices.
                Me.Invalidate()
            End If

            If sender Is cbo基準サイズ Then
                ' Same formatting as at load, so the labels look the same whichever path set them.
                lbl外径_h.Text = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng外径.ToString("0.####")
                lbl内径_h.Text = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng内径.ToString("0.####")
                lbl幅_h.Text = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng幅.ToString("0.####")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws a fixed-size schematic of the washer section in form pixels; the chosen size does not
    ''' change it, only the two radio pairs do. The faces are vertical lines at x = 188 and x = 198,
    ''' joined over y = 230 to 270, with slanted lips above and below.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = Me.CreateGraphics
        Dim pen As New Pen(Color.Black, 1)
        Dim pen_Double As New Pen(Color.Red, 1)
        ' sngX2 is the left face and sngX1 the right face; Y1 and Y2 bound the straight part, and
        ' the Safe values, 35 pixels further out, bound the full outer height.
        Const sngX2 As Single = 188
        Dim sngX1 As Single = 198
        Dim sngY1 As Single = 230
        Dim sngY2 As Single = 270
        Dim sngYSafe1 As Single = sngY1 - 35
        Dim sngYSafe2 As Single = sngY2 + 35
        Dim sngX3 As Single = 178
        Dim sngXToleranceA As Single = sngX1 + 10
        Dim sngXTblB As Single
        Dim sngXW As Single = 133
        Dim sngXToleranceB As Single = sngX2 - 7
        Dim sngXWa As Single = sngXW - 7
        Dim sng基準点1Target_X As Single = sngX1 + 94
        Dim sng基準点1Target_Xa As Single = sngX1 + 7
        Dim sng基準点1Target_Xb As Single = sng基準点1Target_X + 7
        Dim sngXTblA As Single
        Dim sngYTblM1 As Single
        Dim sngYTblM2 As Single
        Dim sngYTblM3 As Single
        Dim sngYTblM4 As Single
        Dim sngYTblM5 As Single
        Dim sngYTblM6 As Single
        Dim sngYTblM7 As Single
        Dim sngYTblM8 As Single
        Dim sngYTblM As Single = sngYSafe2 + 16
        Dim sngYTblMa As Single = sngYTblM + 7
        Dim sngYTblMb As Single
        Dim sngYTblMc As Single

        Dim sng基準点1X As Single
        Dim sng基準点1Y As Single
        Dim sng基準点2X As Single
        Dim sng基準点2Y As Single

        ' The leader starts at a bottom corner of btn基準点1, which 状態変更 places left or right of the
        ' sketch.
        sng基準点1X = btn基準点1.Left + btn基準点1.Width
        sng基準点1Y = btn基準点1.Top + btn基準点1.Height
        sng基準点2X = 183
        sng基準点2Y = 243

        pen_Double.DashPattern = New Single() {10, 4}
        ' With _1 the leader runs from the button's right edge to x = 183, just left of the left
        ' face; otherwise it runs from its left edge to x = 203, just right of the right face.
        ' This matches btn作図, which puts the reference on the left face for _1 and on the right
        ' face otherwise.
        If rdo基準点1_1.Checked = True Then
            sng基準点1X = btn基準点1.Left + btn基準点1.Width
            sng基準点2X = 183
        Else
            sng基準点1X = btn基準点1.Left
            sng基準点2X = sngX1 + 5
        End If
        sng基準点1Y = btn基準点1.Top + btn基準点1.Height
        sng基準点2Y = 243

        ' Orientation decides which way the lip slants. With _1 the top edges run from (198,195)
        ' to (208,198), so the lip leans right; otherwise they run from (178,198) to (188,195) and
        ' it leans left. The face ending 3 pixels short of the other is the one btn作図 lowers by
        ' 一変.
        If rdoワッシャの向き_1.Checked = True Then
            sngYTblM3 = sngY1 - 18
            sngYTblM4 = sngY2 + 18
            sngYTblM1 = sngYTblM3 + 3
            sngYTblM2 = sngYTblM4 - 3
            sngYTblM7 = sngY1 - 35
            sngYTblM8 = sngY2 + 35
            sngYTblM5 = sngYTblM7 + 3
            sngYTblM6 = sngYTblM8 - 3
            sngXTblA = sngX1
            sngXTblB = sngX1 + 10
            sngXToleranceB = sngXTblA - 7
        Else
            sngYTblM1 = sngY1 - 18
            sngYTblM2 = sngY2 + 18
            sngYTblM3 = sngYTblM1 + 3
            sngYTblM4 = sngYTblM2 - 3
            sngYTblM5 = sngY1 - 35
            sngYTblM6 = sngY2 + 35
            sngYTblM7 = sngYTblM5 + 3
            sngYTblM8 = sngYTblM6 - 3
            sngXTblB = sngX2
            sngXTblA = 178
            sngXToleranceB = sngXTblB - 7
        End If

        ' Ends of the width extension lines start 7 pixels past the lower lip corners on each
        ' face.
        sngYTblMb = sngYTblM4 + 7
        sngYTblMc = sngYTblM2 + 7
        g.DrawLine(pen, sngX2, sngYTblM3, sngX2, sngY1)     'Line1
        g.DrawLine(pen, sngX2, sngYTblM4, sngX2, sngY2)     'Line2
        g.DrawLine(pen, sngX1, sngYTblM1, sngX1, sngY1)     'Line3
        g.DrawLine(pen, sngX1, sngYTblM2, sngX1, sngY2)     'Line4
        g.DrawLine(pen, sngXTblA, sngYTblM7, sngX2, sngYTblM3)     'Line5
        g.DrawLine(pen, sngXTblA, sngYTblM8, sngX2, sngYTblM4)     'Line6
        g.DrawLine(pen, sngXTblB, sngYTblM5, sngX1, sngYTblM1)
        g.DrawLine(pen, sngXTblB, sngYTblM6, sngX1, sngYTblM2)
        g.DrawLine(pen, sngXTblA, sngYTblM7, sngXTblB, sngYTblM5)
        g.DrawLine(pen, sngXTblA, sngYTblM8, sngXTblB, sngYTblM6)
        g.DrawLine(pen, sngX2, sngY1, sngX1, sngY1)     '斜め径の線
        g.DrawLine(pen, sngX2, sngY2, sngX1, sngY2)     '幅の線
        ' Dimension lines: the vertical at x = 133 spans the full outer height, Line7 at x = 292
        ' spans the straight part, and Line10 at y = 321 spans the 10-pixel width between the
        ' faces.
        g.DrawLine(pen, sngXW, sngYSafe1, sngXW, sngYSafe2)     'W1
        g.DrawLine(pen, sngXToleranceB, sngYSafe1, sngXWa, sngYSafe1)    'W2
        g.DrawLine(pen, sngXToleranceB, sngYSafe2, sngXWa, sngYSafe2)    'W3
        g.DrawLine(pen, sng基準点1Target_X, sngY1, sng基準点1Target_X, sngY2)     'Line7
        g.DrawLine(pen, sng基準点1Target_Xa, sngY1, sng基準点1Target_Xb, sngY1)     'Line8
        g.DrawLine(pen, sng基準点1Target_Xa, sngY2, sng基準点1Target_Xb, sngY2)     'Line9
        g.DrawLine(pen, sngX2, sngYTblM, sngX1, sngYTblM)     'Line10
        g.DrawLine(pen, sngX2, sngYTblMb, sngX2, sngYTblMa)     'Line11
        g.DrawLine(pen, sngX1, sngYTblMc, sngX1, sngYTblMa)     'Line12
        g.DrawLine(pen, sng基準点1X, sng基準点1Y, sng基準点2X, sng基準点2Y)     '基準点のライン
        ' Red dashed horizontal at y = 250, midway between 230 and 270, drawn across both faces.
        g.DrawLine(pen_Double, sngX3, 250, sngXToleranceA, 250)    '公差のライン
        ' The dash pattern is shortened before the two vertical dashed lines between the faces are
        ' drawn.
        pen_Double.DashPattern = New Single() {5, 3}
        g.DrawLine(pen_Double, sngX2, sngY1, sngX2, sngY2)
        g.DrawLine(pen_Double, sngX1, sngY1, sngX1, sngY2)

        pen.Dispose()
        pen_Double.Dispose()

        ' The Graphics came from CreateGraphics rather than from e, so it is disposed here along
        ' with the pens.
        g.Dispose()

    End Sub
    ''' <summary>
    ''' Loads the default row, then repeats by hand what 変更 skipped while データ読込 ran: button
    ''' position, labels (by calling 変更 with the combo as sender), and a repaint. Row 1 stays
    ''' unchanged until the next データ書込.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        ' Choosing No leaves every control as it was.
        If vbNo = MsgBox("初期化しますか？", vbQuestion + vbYesNo, "初期化") Then Exit Sub
        データ読込(True)
        状態変更()
        変更(cbo基準サイズ, EventArgs.Empty)
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Saves the settings and calls 基準点書込 before any geometry is computed, then builds the washer
    ''' outline around bas共通変数.gsng基準点1X/Y and sends it as twelve line commands.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        データ書込()
        bas共通処理.基準点書込()
        Dim strMSG As String
        Dim lngHandle As Long
        Dim sng外径R As Single          '外径
        Dim sng内径R As Single          '内径
        Dim sng斜め径R As Single
        Dim sng幅R As Single
        Dim sng基準点1_1X As Single
        Dim sng基準点1_1Y As Single
        Dim sng基準点1_2Y As Single
        Dim sng基準点2_1X As Single
        Dim sng基準点2_1Y As Single
        Dim sng基準点2_2Y As Single
        Dim sng基準点3_1X As Single
        Dim sng基準点3_1Y As Single
        Dim sng基準点3_2Y As Single
        Dim sng基準点4_1X As Single
        Dim sng基準点4_1Y As Single
        Dim sng基準点4_2Y As Single
        Dim sng基準点5_1Y As Single
        Dim sng基準点5_2Y As Single
        Dim sng基準点6_1Y As Single
        Dim sng基準点6_2Y As Single
        Dim sngA As Single
        Dim sngTanθ As Single
        Dim sng一変 As Single

        ' Extents are halved to radii; 幅 stays whole because it is the thickness along X. For
        ' index 5: 外径R = 21, 内径R = 12.5, 斜め径R = 16, 幅R = 1.2.
        sng外径R = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng外径 * 0.5
        sng内径R = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng内径 * 0.5
        sng斜め径R = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng斜め径 * 0.5
        sng幅R = mstuアダプタワッシャ寸法(cbo基準サイズ.SelectedIndex).sng幅
        ' Horizontal lip offset. For index 5: (21 − 16) / 2.145 ≈ 2.331.
        sngA = (sng外径R - sng斜め径R) / 2.145F
        ' Both values grow with thickness. For 幅R = 1.2: sqrt(1.44 / 1.21716) ≈ 1.0877 for
        ' sngTanθ, and 0.466 × 1.0877 ≈ 0.507 for sng一変.
        sngTanθ = Math.Sqrt(Math.Abs(sng幅R ^ 2 / 1.2171559913339616))
        sng一変 = 0.466F * sngTanθ

        ' 1_1X is the left face and 2_1X the right face. With _1 the reference X is the left face,
        ' otherwise the right face; for reference X = 100 and 幅R = 1.2 the faces are 100 and
        ' 101.2, or 98.8 and 100.
        If rdo基準点1_1.Checked = True Then
            sng基準点1_1X = bas共通変数.gsng基準点1X
            sng基準点2_1X = bas共通変数.gsng基準点1X + sng幅R
        Else
            sng基準点1_1X = bas共通変数.gsng基準点1X - sng幅R
            sng基準点2_1X = bas共通変数.gsng基準点1X
        End If
        sng基準点1_1Y = bas共通変数.gsng基準点1Y + sng外径R
        sng基準点2_1Y = bas共通変数.gsng基準点1Y - sng外径R
        ' Inner radius above and below the reference Y gives the top and bottom of the bore
        ' between the two faces.
        sng基準点3_1Y = bas共通変数.gsng基準点1Y + sng内径R
        sng基準点4_1Y = bas共通変数.gsng基準点1Y - sng内径R

        ' With _1 the lip leans right: at the outer radius, 3_1X = left face + A and 4_1X = 3_1X +
        ' sngTanθ. The right-side points (1_2Y at 4_1X, 3_2Y on the right face) sit 一変 below their
        ' left-side partners. Index 5, reference (100, 0): 3_1X ≈ 102.331, 4_1X ≈ 103.419, 5_1Y =
        ' 21, 1_2Y ≈ 20.493, 5_2Y = 16, 3_2Y ≈ 15.493.
        If rdoワッシャの向き_1.Checked = True Then
            sng基準点5_1Y = bas共通変数.gsng基準点1Y + sng外径R
            sng基準点6_1Y = bas共通変数.gsng基準点1Y - sng外径R
            sng基準点1_2Y = sng基準点5_1Y - sng一変
            sng基準点2_2Y = sng基準点6_1Y + sng一変
            sng基準点5_2Y = bas共通変数.gsng基準点1Y + sng斜め径R
            sng基準点6_2Y = bas共通変数.gsng基準点1Y - sng斜め径R
            sng基準点3_2Y = sng基準点5_2Y - sng一変
            sng基準点4_2Y = sng基準点6_2Y + sng一変
            sng基準点3_1X = sng基準点1_1X + sngA
            sng基準点4_1X = sng基準点3_1X + sngTanθ
        Else
            sng基準点1_2Y = bas共通変数.gsng基準点1Y + sng外径R
            sng基準点2_2Y = bas共通変数.gsng基準点1Y - sng外径R
            sng基準点5_1Y = sng基準点1_2Y - sng一変
            sng基準点6_1Y = sng基準点2_2Y + sng一変
            sng基準点3_2Y = bas共通変数.gsng基準点1Y + sng斜め径R
            sng基準点4_2Y = bas共通変数.gsng基準点1Y - sng斜め径R
            sng基準点5_2Y = sng基準点3_2Y - sng一変
            sng基準点6_2Y = sng基準点4_2Y + sng一変
            sng基準点4_1X = sng基準点2_1X - sngA
            sng基準点3_1X = sng基準点4_1X - sngTanθ
        End If

        ' A zero handle means there is nowhere to send commands, so nothing is drawn, though
        ' settings and reference point were already saved.
        lngHandle = 命令準備()
        If lngHandle = 0 Then Exit Sub


        ' Each message is a line command: the command name, two X,Y points each followed by a
        ' carriage return, and a final carriage return that ends the command. These four lines are
        ' the left and right faces from the 斜め radius down to the bore, above and below the
        ' centre.
        strMSG = "_LINE" & vbCr & sng基準点1_1X.ToString("0.####") & "," & sng基準点5_2Y.ToString("0.####") & vbCr & _
                 sng基準点1_1X.ToString("0.####") & "," & sng基準点3_1Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点1_1X.ToString("0.####") & "," & sng基準点6_2Y.ToString("0.####") & vbCr & _
                 sng基準点1_1X.ToString("0.####") & "," & sng基準点4_1Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点2_1X.ToString("0.####") & "," & sng基準点3_2Y.ToString("0.####") & vbCr & _
                 sng基準点2_1X.ToString("0.####") & "," & sng基準点3_1Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点2_1X.ToString("0.####") & "," & sng基準点4_2Y.ToString("0.####") & vbCr & _
                 sng基準点2_1X.ToString("0.####") & "," & sng基準点4_1Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        ' Slanted lip edges join the outer corners at 3_1X and 4_1X to the face tops at the 斜め
        ' radius; the next pair closes the lip across its outer end.
        strMSG = "_LINE" & vbCr & sng基準点3_1X.ToString("0.####") & "," & sng基準点5_1Y.ToString("0.####") & vbCr & _
                 sng基準点1_1X.ToString("0.####") & "," & sng基準点5_2Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点3_1X.ToString("0.####") & "," & sng基準点6_1Y.ToString("0.####") & vbCr & _
                 sng基準点1_1X.ToString("0.####") & "," & sng基準点6_2Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点4_1X.ToString("0.####") & "," & sng基準点1_2Y.ToString("0.####") & vbCr & _
                 sng基準点2_1X.ToString("0.####") & "," & sng基準点3_2Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点4_1X.ToString("0.####") & "," & sng基準点2_2Y.ToString("0.####") & vbCr & _
                 sng基準点2_1X.ToString("0.####") & "," & sng基準点4_2Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点3_1X.ToString("0.####") & "," & sng基準点5_1Y.ToString("0.####") & vbCr & _
                 sng基準点4_1X.ToString("0.####") & "," & sng基準点1_2Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点3_1X.ToString("0.####") & "," & sng基準点6_1Y.ToString("0.####") & vbCr & _
                 sng基準点4_1X.ToString("0.####") & "," & sng基準点2_2Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)

        ' Bore lines run horizontally between the two faces at the inner radius, above and below
        ' the centre.
        strMSG = "_LINE" & vbCr & sng基準点1_1X.ToString("0.####") & "," & sng基準点3_1Y.ToString("0.####") & vbCr & _
                 sng基準点2_1X.ToString("0.####") & "," & sng基準点3_1Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)
        strMSG = "_LINE" & vbCr & sng基準点1_1X.ToString("0.####") & "," & sng基準点4_1Y.ToString("0.####") & vbCr & _
                 sng基準点2_1X.ToString("0.####") & "," & sng基準点4_1Y.ToString("0.####") & vbCr & vbCr
        MSG送信(lngHandle, strMSG)

        ' Moves the shared reference X to the washer's other face so the next part starts flush
        ' against it: from 100 to 101.2 for _1, or to 98.8 otherwise, with index 5. Y is left
        ' unchanged.
        If chk基準点移動.Checked Then
            If rdo基準点1_1.Checked Then
                bas共通変数.gsng基準点1X = sng基準点2_1X
            Else
                bas共通変数.gsng基準点1X = sng基準点1_1X
            End If
        End If

    End Sub


    ''' <summary>
    ''' Saves the settings and reference point under a wait cursor, then opens a new menu form and
    ''' closes this one.
    ''' </summary>
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim frmメニュー As frm部品
        Dim b As Button

        b = sender
        Me.Cursor = Cursors.WaitCursor
        データ書込()
        bas共通処理.基準点書込()
        frmメニュー = New frm部品
        frmメニュー.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is disabled while 基準点指定 runs so it cannot take clicks until the call returns.
    ''' </summary>
    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn基準点1.Click

        Me.Enabled = False

        basCAD処理.基準点指定(Me, 1)

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Places btn基準点1 left of the sketch (x = 64) or right of it (x = 230), matching the face that
    ''' frmPaint's leader line points to for the chosen reference point.
    ''' </summary>
    Private Sub 状態変更()
        If rdo基準点1_1.Checked = True Then
            btn基準点1.Left = 64
        Else
            btn基準点1.Left = 230
        End If
    End Sub
End Class
