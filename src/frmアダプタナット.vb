' Sets up and draws an adapter nut from a built-in table of 38 sizes. The form's options are
' loaded from and saved to row 作図番号 = 1 of TM_アダプタナット, and row 0 holds the defaults used by 初期化.
' On load, the table and the size combo box are filled before データ読込, because loading sets
' cbo基準サイズ.SelectedIndex and the data labels then index the table with it. Option changes go
' through 変更, which mblnイベント停止 mutes while データ読込 writes to the controls, and Invalidate makes
' frmPaint redraw a schematic preview on the form. 作図 saves the options, builds the nut outline
' around the global reference point gsng基準点1X/Y and sends it as LINE commands through 命令準備 and
' MSG送信.
Imports System.Data.OleDb

Public Class frmアダプタナット
    ''' <summary>
    ''' Shared by データ読込 and データ書込. Its connection string is only assigned in frmLoad, so neither may
    ''' run before that. The adapters open and close it themselves around Fill and Update.
    ''' </summary>
    Private Connection As New OleDbConnection
    ''' <summary>
    ''' Starts True, so control events raised while the form is being built are ignored by 変更. データ読込
    ''' sets it True while it writes to the controls and back to False only after a successful load.
    ''' </summary>
    Private mblnイベント停止 As Boolean = True                    'イベント処理許可フラグ
    Private mbln編集中 As Boolean = False                         'コントロール編集中フラグ
    Private mstrTarget As String                                'コンボボックスのターゲット値
    ''' <summary>
    ''' One row of the size table. 外径, 内径, 斜め径 and 幅 feed both the combo text and the outline in
    ''' btn作図_Click, where 斜め径 gives the height at which the chamfer meets the face. 重量 and 慣性モーメント
    ''' are only shown in labels.
    ''' </summary>
    Private Structure アダプタナット寸法                                   '構造体定義
        Dim sng外径 As Single
        Dim sng内径 As Single
        Dim sng斜め径 As Single
        Dim sng幅 As Single
        Dim sng重量 As Single
        Dim sng慣性モーメント As Single
    End Structure
    ''' <summary>
    ''' Upper bound 37 gives 38 entries, indexes 0 to 37. The index equals the combo box item index
    ''' and the 基準サイズ value saved in the table, so the order of entries must match the saved data.
    ''' </summary>
    Private mstuアダプタナット寸法(37) As アダプタナット寸法
    ''' <summary>
    ''' Moves the reference-point button to the side of the preview where the reference lies: left
    ''' edge 64 for rdo基準点1_1, 64 + 176 = 240 otherwise. frmPaint draws its leader line from this
    ''' button's edges, so the move must happen before the repaint.
    ''' </summary>
    Private Sub 状態変更()
        '作図状況によるコントロールの設定

        If rdo基準点1_1.Checked = True Then
            btn基準点1.Left = 64
        Else
            btn基準点1.Left = 64 + 176
        End If
    End Sub
    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Dim objButton As Button = CType(sender, Button)
        ' The wait cursor is not reset here because the form closes at the end of the handler.
        Me.Cursor = Cursors.WaitCursor

        ' Saving comes first because it reads the values from this form's controls.
        Call データ書込()
        Call 基準点書込()

        Dim frmNew As New frm部品
        frmNew.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the help link, fills the size table and combo box, then loads the saved options and
    ''' shows the selected size's data.
    ''' </summary>
    Private Sub frmLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim inti As Integer

        'ヘルププロバイダーの設定
        Dim oHelp As New HelpProvider()
        ' The help file is looked up next to the executable, and the form is bound to topic id
        ' 102040 in it.
        oHelp.HelpNamespace = Application.StartupPath & "\kurara.chm"
        oHelp.SetHelpNavigator(Me, HelpNavigator.TopicId)
        oHelp.SetHelpKeyword(Me, "102040")

        'アダプタナット寸法の設定
        inti = 0
        mstuアダプタナット寸法(inti).sng外径 = 18.0!
        mstuアダプタナット寸法(inti).sng内径 = 10.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 13.5!
        mstuアダプタナット寸法(inti).sng幅 = 4.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.005!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.002!

        inti = 1
        mstuアダプタナット寸法(inti).sng外径 = 22.0!
        mstuアダプタナット寸法(inti).sng内径 = 12.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 17.0!
        mstuアダプタナット寸法(inti).sng幅 = 4.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.007!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.005!

        inti = 2
        mstuアダプタナット寸法(inti).sng外径 = 25.0!
        mstuアダプタナット寸法(inti).sng内径 = 15.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 21.0!
        mstuアダプタナット寸法(inti).sng幅 = 5.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.01!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.011!

        inti = 3
        mstuアダプタナット寸法(inti).sng外径 = 28.0!
        mstuアダプタナット寸法(inti).sng内径 = 17.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 24.0!
        mstuアダプタナット寸法(inti).sng幅 = 5.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.013!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.018!

        inti = 4
        mstuアダプタナット寸法(inti).sng外径 = 32.0!
        mstuアダプタナット寸法(inti).sng内径 = 20.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 26.0!
        mstuアダプタナット寸法(inti).sng幅 = 6.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.019!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.035!

        inti = 5
        mstuアダプタナット寸法(inti).sng外径 = 38.0!
        mstuアダプタナット寸法(inti).sng内径 = 25.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 32.0!
        mstuアダプタナット寸法(inti).sng幅 = 7.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.025!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.08!

        inti = 6
        mstuアダプタナット寸法(inti).sng外径 = 45.0!
        mstuアダプタナット寸法(inti).sng内径 = 30.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 38.0!
        mstuアダプタナット寸法(inti).sng幅 = 7.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.043!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.157!

        inti = 7
        mstuアダプタナット寸法(inti).sng外径 = 52.0!
        mstuアダプタナット寸法(inti).sng内径 = 35.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 44.0!
        mstuアダプタナット寸法(inti).sng幅 = 8.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.053!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.319!

        inti = 8
        mstuアダプタナット寸法(inti).sng外径 = 58.0!
        mstuアダプタナット寸法(inti).sng内径 = 40.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 50.0!
        mstuアダプタナット寸法(inti).sng幅 = 9.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.085!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.544!

        inti = 9
        mstuアダプタナット寸法(inti).sng外径 = 65.0!
        mstuアダプタナット寸法(inti).sng内径 = 45.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 56.0!
        mstuアダプタナット寸法(inti).sng幅 = 10.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.119!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 0.954!

        inti = 10
        mstuアダプタナット寸法(inti).sng外径 = 70.0!
        mstuアダプタナット寸法(inti).sng内径 = 50.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 61.0!
        mstuアダプタナット寸法(inti).sng幅 = 11.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.148!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 1.369!

        inti = 11
        mstuアダプタナット寸法(inti).sng外径 = 75.0!
        mstuアダプタナット寸法(inti).sng内径 = 55.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 67.0!
        mstuアダプタナット寸法(inti).sng幅 = 11.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.158!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 1.742!

        inti = 12
        mstuアダプタナット寸法(inti).sng外径 = 80.0!
        mstuアダプタナット寸法(inti).sng内径 = 60.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 73.0!
        mstuアダプタナット寸法(inti).sng幅 = 11.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.174!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 2.2!

        inti = 13
        mstuアダプタナット寸法(inti).sng外径 = 85.0!
        mstuアダプタナット寸法(inti).sng内径 = 65.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 79.0!
        mstuアダプタナット寸法(inti).sng幅 = 12.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.203!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 2.986!

        inti = 14
        mstuアダプタナット寸法(inti).sng外径 = 92.0!
        mstuアダプタナット寸法(inti).sng内径 = 70.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 85.0!
        mstuアダプタナット寸法(inti).sng幅 = 12.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.242!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 4.102!

        inti = 15
        mstuアダプタナット寸法(inti).sng外径 = 98.0!
        mstuアダプタナット寸法(inti).sng内径 = 75.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 90.0!
        mstuアダプタナット寸法(inti).sng幅 = 13.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.287!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 5.651!

        inti = 16
        mstuアダプタナット寸法(inti).sng外径 = 105.0!
        mstuアダプタナット寸法(inti).sng内径 = 80.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 95.0!
        mstuアダプタナット寸法(inti).sng幅 = 15.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.397!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 8.638!

        inti = 17
        mstuアダプタナット寸法(inti).sng外径 = 110.0!
        mstuアダプタナット寸法(inti).sng内径 = 85.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 102.0!
        mstuアダプタナット寸法(inti).sng幅 = 16.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.451!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 10.97!

        inti = 18
        mstuアダプタナット寸法(inti).sng外径 = 120.0!
        mstuアダプタナット寸法(inti).sng内径 = 90.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 108.0!
        mstuアダプタナット寸法(inti).sng幅 = 16.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.556!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 16.092!

        inti = 19
        mstuアダプタナット寸法(inti).sng外径 = 125.0!
        mstuアダプタナット寸法(inti).sng内径 = 95.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 113.0!
        mstuアダプタナット寸法(inti).sng幅 = 17.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.658!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 19.713!

        inti = 20
        mstuアダプタナット寸法(inti).sng外径 = 130.0!
        mstuアダプタナット寸法(inti).sng内径 = 100.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 120.0!
        mstuアダプタナット寸法(inti).sng幅 = 18.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.698!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 24.212!

        inti = 21
        mstuアダプタナット寸法(inti).sng外径 = 140.0!
        mstuアダプタナット寸法(inti).sng内径 = 105.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 126.0!
        mstuアダプタナット寸法(inti).sng幅 = 18.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.845!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 33.597!

        inti = 22
        mstuアダプタナット寸法(inti).sng外径 = 145.0!
        mstuアダプタナット寸法(inti).sng内径 = 110.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 133.0!
        mstuアダプタナット寸法(inti).sng幅 = 19.0!
        mstuアダプタナット寸法(inti).sng重量 = 0.965!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 40.573!

        inti = 23
        mstuアダプタナット寸法(inti).sng外径 = 150.0!
        mstuアダプタナット寸法(inti).sng内径 = 115.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 137.0!
        mstuアダプタナット寸法(inti).sng幅 = 19.0!
        mstuアダプタナット寸法(inti).sng重量 = 1.01!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 45.271!

        inti = 24
        mstuアダプタナット寸法(inti).sng外径 = 155.0!
        mstuアダプタナット寸法(inti).sng内径 = 120.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 138.0!
        mstuアダプタナット寸法(inti).sng幅 = 20.0!
        mstuアダプタナット寸法(inti).sng重量 = 1.08!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 51.997!

        inti = 25
        mstuアダプタナット寸法(inti).sng外径 = 160.0!
        mstuアダプタナット寸法(inti).sng内径 = 125.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 148.0!
        mstuアダプタナット寸法(inti).sng幅 = 21.0!
        mstuアダプタナット寸法(inti).sng重量 = 1.19!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 62.81!

        inti = 26
        mstuアダプタナット寸法(inti).sng外径 = 165.0!
        mstuアダプタナット寸法(inti).sng内径 = 130.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 149.0!
        mstuアダプタナット寸法(inti).sng幅 = 21.0!
        mstuアダプタナット寸法(inti).sng重量 = 1.25!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 68.064!

        inti = 27
        mstuアダプタナット寸法(inti).sng外径 = 175.0!
        mstuアダプタナット寸法(inti).sng内径 = 135.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 160.0!
        mstuアダプタナット寸法(inti).sng幅 = 22.0!
        mstuアダプタナット寸法(inti).sng重量 = 1.55!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 96.12!

        inti = 28
        mstuアダプタナット寸法(inti).sng外径 = 180.0!
        mstuアダプタナット寸法(inti).sng内径 = 140.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 160.0!
        mstuアダプタナット寸法(inti).sng幅 = 22.0!
        mstuアダプタナット寸法(inti).sng重量 = 1.56!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 102.585!

        inti = 29
        mstuアダプタナット寸法(inti).sng外径 = 190.0!
        mstuアダプタナット寸法(inti).sng内径 = 145.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 171.0!
        mstuアダプタナット寸法(inti).sng幅 = 24.0!
        mstuアダプタナット寸法(inti).sng重量 = 2.0!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 147.718!

        inti = 30
        mstuアダプタナット寸法(inti).sng外径 = 195.0!
        mstuアダプタナット寸法(inti).sng内径 = 150.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 171.0!
        mstuアダプタナット寸法(inti).sng幅 = 24.0!
        mstuアダプタナット寸法(inti).sng重量 = 2.03!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 156.559!

        inti = 31
        mstuアダプタナット寸法(inti).sng外径 = 200.0!
        mstuアダプタナット寸法(inti).sng内径 = 155.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 182.0!
        mstuアダプタナット寸法(inti).sng幅 = 25.0!
        mstuアダプタナット寸法(inti).sng重量 = 2.21!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 183.976!

        inti = 32
        mstuアダプタナット寸法(inti).sng外径 = 210.0!
        mstuアダプタナット寸法(inti).sng内径 = 160.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 182.0!
        mstuアダプタナット寸法(inti).sng幅 = 25.0!
        mstuアダプタナット寸法(inti).sng重量 = 2.51!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 220.673!

        inti = 33
        mstuアダプタナット寸法(inti).sng外径 = 210.0!
        mstuアダプタナット寸法(inti).sng内径 = 165.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 193.0!
        mstuアダプタナット寸法(inti).sng幅 = 26.0!
        mstuアダプタナット寸法(inti).sng重量 = 2.523!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 226.945!

        inti = 34
        mstuアダプタナット寸法(inti).sng外径 = 220.0!
        mstuアダプタナット寸法(inti).sng内径 = 170.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 193.0!
        mstuアダプタナット寸法(inti).sng幅 = 26.0!
        mstuアダプタナット寸法(inti).sng重量 = 2.8!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 271.351!

        inti = 35
        mstuアダプタナット寸法(inti).sng外径 = 230.0!
        mstuアダプタナット寸法(inti).sng内径 = 180.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 203.0!
        mstuアダプタナット寸法(inti).sng幅 = 27.0!
        mstuアダプタナット寸法(inti).sng重量 = 3.07!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 312.68!

        inti = 36
        mstuアダプタナット寸法(inti).sng外径 = 240.0!
        mstuアダプタナット寸法(inti).sng内径 = 190.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 214.0!
        mstuアダプタナット寸法(inti).sng幅 = 28.0!
        mstuアダプタナット寸法(inti).sng重量 = 3.39!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 395.588!

        inti = 37
        mstuアダプタナット寸法(inti).sng外径 = 250.0!
        mstuアダプタナット寸法(inti).sng内径 = 200.0!
        mstuアダプタナット寸法(inti).sng斜め径 = 226.0!
        mstuアダプタナット寸法(inti).sng幅 = 29.0!
        mstuアダプタナット寸法(inti).sng重量 = 3.69!
        mstuアダプタナット寸法(inti).sng慣性モーメント = 475.651!

        ' Item text is M<内径> AN<two-digit index> <外径>×<内径>×<幅>. For index 0 this gives "M10 AN00
        ' 18×10×4", since the Single values print without trailing zeros.
        For inti = 0 To 37
            cbo基準サイズ.Items.Add("M" & mstuアダプタナット寸法(inti).sng内径 & " AN" & Format(inti, "00") & " " & mstuアダプタナット寸法(inti).sng外径 & "×" & mstuアダプタナット寸法(inti).sng内径 & "×" & mstuアダプタナット寸法(inti).sng幅)
        Next

        ' The global gstr接続文字列 must be assigned before データ読込 runs its Fill.
        Connection.ConnectionString = gstr接続文字列
        mstrTarget = ""

        ' False reads the saved row 作図番号 = 1. This also sets cbo基準サイズ.SelectedIndex, which the
        ' label lines below use to index the size table.
        Call データ読込(False)
        ' Positions the reference-point button for the loaded choice. Events were muted while
        ' データ読込 set the radio, so 変更 did not do it.
        Call 状態変更()
        ' The labels are filled here directly for the same reason. "0.####" prints up to four
        ' decimals and drops trailing zeros, so 0.005 shows as 0.005 and 18.0 as 18.
        lbl外径_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng外径.ToString("0.####")
        lbl内径_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng内径.ToString("0.####")
        lbl幅_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng幅.ToString("0.####")
        lbl重量_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng重量.ToString("0.####")
        lbl慣性モーメント_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng慣性モーメント.ToString("0.####")
        mbln編集中 = False
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' bln初期化 True reads the default row 作図番号 = 0, and False reads the saved row 1. The first row
    ''' returned sets the radios, the size index and the move check box, with events muted so 変更
    ''' does not react to each control change.
    ''' </summary>
    Private Sub データ読込(ByVal bln初期化 As Boolean)
        Dim Data As New System.Data.DataSet
        Dim DataAdapter As New OleDbDataAdapter
        Dim lng作図番号 As Long
        Dim View As New DataView
        Dim DataRow As DataRowView

        mblnイベント停止 = True
        Try
            If bln初期化 = True Then
                lng作図番号 = 0
            Else
                lng作図番号 = 1
            End If
            ' The number is concatenated into the SQL text; it is only 0 or 1 here.
            DataAdapter = New OleDbDataAdapter("SELECT * FROM TM_アダプタナット WHERE 作図番号 = " & lng作図番号, Connection)
            DataAdapter.Fill(Data, "TM_アダプタナット")
            View.Table = Data.Tables("TM_アダプタナット")
            ' Only the first row is used. With no row for the number, Item(0) throws and the Catch
            ' ends the program.
            DataRow = View.Item(0)

            ' True selects the first radio of each pair and False the second. データ書込 stores
            ' .Checked of the first radio, so both methods share this mapping.
            If DataRow.Item("基準点1") = True Then
                rdo基準点1_1.Checked = True
            Else
                rdo基準点1_2.Checked = True
            End If
            If DataRow.Item("ナットの向き") = True Then
                rdoナットの向き_1.Checked = True
            Else
                rdoナットの向き_2.Checked = True
            End If
            ' The stored size is the combo index 0 to 37, which is also the index into
            ' mstuアダプタナット寸法.
            cbo基準サイズ.SelectedIndex = CInt(DataRow.Item("基準サイズ"))
            chk基準点移動.Checked = CBool(DataRow.Item("基準点移動"))
            ' Reached only when every step above succeeded.
            mblnイベント停止 = False
        Catch oExcept As System.Exception
            ' Any failure shows the message, and End then stops the whole application at once.
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

    End Sub
    ''' <summary>
    ''' Always writes to row 作図番号 = 1, so default row 0 stays unchanged and an 初期化 is only kept once
    ''' this runs. The row is read back, edited through the DataRowView, then pushed by Update.
    ''' </summary>
    Private Sub データ書込()
        Dim DataSet As New System.Data.DataSet
        Dim DataAdapter As New OleDbDataAdapter
        Dim Data As New DataView
        Dim CmdBuilder As New OleDbCommandBuilder
        Dim DataRow As DataRowView

        Try
            DataAdapter = New OleDbDataAdapter("SELECT * FROM TM_アダプタナット WHERE 作図番号 = 1;", Connection)
            DataAdapter.Fill(DataSet, "TM_アダプタナット")
            Data.Table = DataSet.Tables("TM_アダプタナット")
            DataRow = Data.Item(0)

            DataRow.Item("基準点1") = rdo基準点1_1.Checked
            DataRow.Item("ナットの向き") = rdoナットの向き_1.Checked
            DataRow.Item("基準サイズ") = cbo基準サイズ.SelectedIndex
            DataRow.Item("基準点移動") = chk基準点移動.Checked
            ' The command builder derives the UPDATE from the adapter's SELECT. It needs key
            ' column information in that result, otherwise Update throws and the Catch ends the
            ' program.
            CmdBuilder.DataAdapter = DataAdapter
            DataAdapter.Update(DataSet, "TM_アダプタナット")
        Catch oExcept As System.Exception
            Result = MsgBox(oExcept.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Enter in any of the option controls moves focus along the order in タブ管理.
    ''' </summary>
    Private Sub コントロール_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    rdo基準点1_1.KeyPress, rdo基準点1_2.KeyPress, _
    rdoナットの向き_1.KeyPress, rdoナットの向き_2.KeyPress, _
    cbo基準サイズ.KeyPress, _
    chk基準点移動.KeyPress
        ' The Enter character has code 13, the same value as Keys.Enter, so this compares the
        ' typed character code with it.
        Select Case Microsoft.VisualBasic.Asc(e.KeyChar)
            Case Keys.Enter
                Call タブ管理(sender)
                ' Marking the key as handled keeps the control from also processing the Enter.
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Fixed focus cycle: reference-point radios, nut-direction radios, size combo, move check box,
    ''' then back to the reference-point radios. In each radio pair the checked one gets focus, so
    ''' focus lands on the current choice.
    ''' </summary>
    Private Sub タブ管理(ByVal sender As System.Object)
        If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
            If rdoナットの向き_1.Checked = True Then
                rdoナットの向き_1.Focus()
            Else
                rdoナットの向き_2.Focus()
            End If
        ElseIf sender Is rdoナットの向き_1 Or sender Is rdoナットの向き_2 Then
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
    ''' Acts only when mblnイベント停止 is False. Reference-point changes move the button, any radio
    ''' change repaints the preview, and a size change refreshes the five data labels. chk基準点移動 is
    ''' not among the handled events; it is only read when saving and drawing.
    ''' </summary>
    Private Sub 変更(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    rdo基準点1_1.CheckedChanged, rdo基準点1_2.CheckedChanged, _
    rdoナットの向き_1.CheckedChanged, rdoナットの向き_2.CheckedChanged, _
    cbo基準サイズ.SelectedIndexChanged
        If mblnイベント停止 = False Then
            If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Then
                Call 状態変更()
            End If
            If sender Is rdo基準点1_1 Or sender Is rdo基準点1_2 Or _
            sender Is rdoナットの向き_1 Or sender Is rdoナットの向き_2 Then
                ' Invalidate queues a repaint, so frmPaint redraws with the new choices.
                Invalidate()
            End If
            If sender Is cbo基準サイズ Then
                ' SelectedIndex indexes the size table directly, so it must be 0 to 37 here.
                lbl外径_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng外径.ToString("0.####")
                lbl内径_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng内径.ToString("0.####")
                lbl幅_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng幅.ToString("0.####")
                lbl重量_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng重量.ToString("0.####")
                lbl慣性モーメント_h.Text = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng慣性モーメント.ToString("0.####")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws a fixed-size schematic section of the nut in form pixels, not to scale, so only the
    ''' two radio pairs change the picture. It shows the faces at x 180 and 205, the bore at y 230
    ''' and 270 (sngX1 and sngX2 reused as y values), the outer edges at y 195 and 305, dimension
    ''' and extension lines, a leader from the reference button, and red dashed centre and hidden
    ''' lines.
    ''' </summary>
    Private Sub frmPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = Me.CreateGraphics()
        Dim BlackPen As New Pen(Color.Black, 1)
        Dim RedPen As New Pen(Color.Red, 1)
        ' Worked values: sngX0 = 205, sngX1 = 230, sngX2 = 270, sngY0 = 195 and sngY1 = 305, so
        ' the section spans x 180 to 205 and y 195 to 305.
        Dim sngX0 As Single = 175 + 30
        Dim sngX1 As Single = sngX0 + 25
        Dim sngX2 As Single = sngX1 + 40
        Dim sngY左面上 As Single
        Dim sngY左面下 As Single
        Dim sngY右面上 As Single
        Dim sngY右面下 As Single
        Dim sngX外周始 As Single
        Dim sngX外周終 As Single
        Dim sngX面取始 As Single
        Dim sngX面取終 As Single
        Dim sngY0 As Single = sngX1 - 35
        Dim sngY1 As Single = sngX2 + 35
        Dim sngX0_h As Single = 170
        Dim sngX1_h As Single = sngX0 + 10
        ' The outer diameter dimension line sits at x 125, the bore line at x 291 (sngX2_h = 205 +
        ' 86) and the width line at y 321 (sngY1_b = 270 + 35 + 16). Their extension lines end 7
        ' past them, at 118, 298 and 328.
        Dim sngX_h As Single = 125
        Dim sngX補助始 As Single = 173
        Dim sngX補助終 As Single = sngX_h - 7
        Dim sngX2_h As Single = sngX0 + 86
        Dim sngX3_h As Single = sngX0 + 7
        Dim sngX2_s As Single = sngX2_h + 7
        Dim sngY1_b As Single = sngX2 + 35 + 16
        Dim sngY左補助始 As Single
        Dim sngY右補助始 As Single
        Dim sngY1_h As Single = sngY1_b + 7
        ' These initial values are overwritten below once the radios are read.
        Dim sngX0_h2 As Single = btn基準点1.Left + btn基準点1.Width
        Dim sngY0_h2 As Single = btn基準点1.Top + btn基準点1.Height
        Dim sngX1_h2 As Single = 175
        Dim sngY1_h2 As Single = 243


        With RedPen
            ' Dash pattern of 10 on and 4 off for the centre line drawn first.
            .DashPattern = New Single() {10, 4}
        End With

        ' With the button on the left, the leader runs from its right edge to (175, 243), just
        ' left of the face at x 180. Otherwise it runs from its left edge to (210, 243), just
        ' right of the face at x 205.
        If rdo基準点1_1.Checked = True Then
            sngX0_h2 = btn基準点1.Left + btn基準点1.Width
            sngX1_h2 = 175
        Else
            sngX0_h2 = btn基準点1.Left
            sngX1_h2 = sngX0 + 5
        End If
        sngY0_h2 = btn基準点1.Top + btn基準点1.Height
        sngY1_h2 = 243
        ' Orientation 1 puts the chamfer on the left face. That face's ends stop 18 from the bore
        ' (y 212 and 288), while the right face reaches the outer edges (195 and 305). The outer
        ' edge lines run from x 190 to 205, and the chamfer joins (180, 212) to (190, 195). The
        ' Else branch mirrors this, with the chamfer from (195, 195) to (205, 212).
        If rdoナットの向き_1.Checked = True Then
            sngY左面上 = sngX1 - 18
            sngY左面下 = sngX2 + 18
            sngY右面上 = sngX1 - 35
            sngY右面下 = sngX2 + 35
            sngX外周始 = sngX0 - 15
            sngX外周終 = sngX0
            sngX面取始 = 180
            sngX面取終 = sngX外周始
        Else
            sngY左面上 = sngX1 - 35
            sngY左面下 = sngX2 + 35
            sngY右面上 = sngX1 - 18
            sngY右面下 = sngX2 + 18
            sngX外周始 = 180
            sngX外周終 = 195
            sngX面取始 = sngX外周終
            sngX面取終 = sngX0
        End If
        ' Extension lines start 7 away from what they mark. In x that is 183 or 173 for the outer
        ' edges; for the width it is 7 below each face's lower end, 295 or 312.
        sngX補助始 = sngX外周始 - 7
        sngY左補助始 = sngY左面下 + 7
        sngY右補助始 = sngY右面下 + 7

        ' Face segments from each outer end to the bore come first, then the outer edges, the bore
        ' lines and the two chamfers.
        g.DrawLine(BlackPen, 180, sngY左面上, 180, sngX1)
        g.DrawLine(BlackPen, 180, sngY左面下, 180, sngX2)
        g.DrawLine(BlackPen, sngX0, sngY右面上, sngX0, sngX1)
        g.DrawLine(BlackPen, sngX0, sngY右面下, sngX0, sngX2)
        g.DrawLine(BlackPen, sngX外周始, sngY0, sngX外周終, sngY0)
        g.DrawLine(BlackPen, sngX外周始, sngY1, sngX外周終, sngY1)
        g.DrawLine(BlackPen, 180, sngX1, sngX0, sngX1)
        g.DrawLine(BlackPen, 180, sngX2, sngX0, sngX2)
        g.DrawLine(BlackPen, sngX面取始, sngY左面上, sngX面取終, sngY右面上)
        g.DrawLine(BlackPen, sngX面取始, sngY左面下, sngX面取終, sngY右面下)
        ' Dimension and extension lines for the outer diameter, the bore and the width.
        g.DrawLine(BlackPen, sngX_h, sngY0, sngX_h, sngY1)
        g.DrawLine(BlackPen, sngX補助始, sngY0, sngX補助終, sngY0)
        g.DrawLine(BlackPen, sngX補助始, sngY1, sngX補助終, sngY1)
        g.DrawLine(BlackPen, sngX2_h, sngX1, sngX2_h, sngX2)
        g.DrawLine(BlackPen, sngX3_h, sngX1, sngX2_s, sngX1)
        g.DrawLine(BlackPen, sngX3_h, sngX2, sngX2_s, sngX2)
        g.DrawLine(BlackPen, 180, sngY1_b, sngX0, sngY1_b)
        g.DrawLine(BlackPen, 180, sngY左補助始, 180, sngY1_h)
        g.DrawLine(BlackPen, sngX0, sngY右補助始, sngX0, sngY1_h)
        g.DrawLine(BlackPen, sngX0_h2, sngY0_h2, sngX1_h2, sngY1_h2)
        ' Centre line at y 250, halfway between the bore lines at 230 and 270, running from x 170
        ' to 215.
        g.DrawLine(RedPen, sngX0_h, 250, sngX1_h, 250)
        With RedPen
            ' Shorter dashes for the hidden bore lines across each face.
            .DashPattern = New Single() {5, 3}
        End With
        g.DrawLine(RedPen, 180, sngX1, 180, sngX2)
        g.DrawLine(RedPen, sngX0, sngX1, sngX0, sngX2)

        '***** 8.破棄 *****
        BlackPen.Dispose()
        RedPen.Dispose()
        ' The Graphics object from CreateGraphics belongs to this handler, unlike e.Graphics, so
        ' it is disposed here on every paint.
        g.Dispose()

    End Sub
    ''' <summary>
    ''' After a Yes, loads default row 0 into the controls without saving it.
    ''' </summary>
    Private Sub btn初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn初期化.Click
        If MsgBox("初期化しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "初期化") = MsgBoxResult.No Then Exit Sub
        Call データ読込(True)
        Call 状態変更()
        ' データ読込 set the size with events muted, so 変更 is called by hand with the combo as sender
        ' to refresh the labels. It runs because データ読込 turned events back on at its end.
        Call 変更(cbo基準サイズ, EventArgs.Empty)
        ' Repaints for the loaded radios, whose changes were also muted.
        Invalidate()
    End Sub
    ''' <summary>
    ''' Saves first, then builds the nut section around (gsng基準点1X, gsng基準点1Y) from the selected
    ''' size. It sends ten single-segment lines: four face segments, two outer edges, two bore lines
    ''' and two chamfers.
    ''' </summary>
    Private Sub btn作図_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn作図.Click
        Call データ書込()
        Call 基準点書込()

        Dim strCmd As String
        Dim lngHandle As Long
        Dim sng外径 As Single = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng外径
        Dim sng内径 As Single = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng内径
        Dim sng斜め径 As Single = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng斜め径
        Dim sng幅 As Single = mstuアダプタナット寸法(cbo基準サイズ.SelectedIndex).sng幅
        Dim sng面取幅 As Single
        Dim sngX左 As Single
        Dim sngX右 As Single
        Dim sngY外上 As Single
        Dim sngY外下 As Single
        Dim sngY内上 As Single
        Dim sngY内下 As Single
        Dim sngY左上 As Single
        Dim sngY左下 As Single
        Dim sngY右上 As Single
        Dim sngY右下 As Single
        Dim sngX外始 As Single
        Dim sngX外終 As Single
        Dim sngX面取始 As Single
        Dim sngX面取終 As Single

        ' Axial length of the chamfer, from the radial drop between 外径 and 斜め径. For index 0, (18 −
        ' 13.5) × 0.5 = 2.25, and dividing by 1.732 gives about 1.2991.
        sng面取幅 = (sng外径 - sng斜め径) * 0.5 / 1.732!
        ' With rdo基準点1_1 the nut runs from the reference X to the right by 幅; otherwise it ends at
        ' the reference X and runs left. For index 0 and X = 100, that is 100 to 104, or 96 to
        ' 100.
        If rdo基準点1_1.Checked = True Then
            sngX左 = gsng基準点1X
            sngX右 = gsng基準点1X + sng幅
        Else
            sngX左 = gsng基準点1X - sng幅
            sngX右 = gsng基準点1X
        End If
        ' Y grows upward here, so the 上 values are the reference Y plus half a diameter. For index
        ' 0, the outer edges are at ±9 and the bore at ±5 around the reference Y.
        sngY外上 = gsng基準点1Y + sng外径 * 0.5
        sngY外下 = gsng基準点1Y - sng外径 * 0.5
        sngY内上 = gsng基準点1Y + sng内径 * 0.5
        sngY内下 = gsng基準点1Y - sng内径 * 0.5
        ' Orientation 1 puts the chamfer on the left face. That face stops at half 斜め径 (±6.75 for
        ' index 0), the outer edge starts 面取幅 in from the left, and the chamfer joins the two. The
        ' Else branch mirrors this onto the right face.
        If rdoナットの向き_1.Checked = True Then
            sngY左上 = gsng基準点1Y + sng斜め径 * 0.5
            sngY左下 = gsng基準点1Y - sng斜め径 * 0.5
            sngY右上 = sngY外上
            sngY右下 = sngY外下
            sngX外始 = sngX左 + sng面取幅
            sngX外終 = sngX右
            sngX面取始 = sngX左
            sngX面取終 = sngX外始
        Else
            sngY左上 = sngY外上
            sngY左下 = sngY外下
            sngY右上 = gsng基準点1Y + sng斜め径 * 0.5
            sngY右下 = gsng基準点1Y - sng斜め径 * 0.5
            sngX外始 = sngX左
            sngX外終 = sngX右 - sng面取幅
            sngX面取始 = sngX外終
            sngX面取終 = sngX右
        End If

        '****** 2.CADモード設定とライン命令の設定 *****
        lngHandle = 命令準備()
        If lngHandle = 0 Then Exit Sub

        '****** 4.外形線作図 ******
        strCmd = "_LINE" & vbCr & sngX左.ToString("0.####") & "," & sngY左上.ToString("0.####") & vbCr & sngX左.ToString("0.####") & "," & sngY内上.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        strCmd = "_LINE" & vbCr & sngX左.ToString("0.####") & "," & sngY左下.ToString("0.####") & vbCr & sngX左.ToString("0.####") & "," & sngY内下.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        strCmd = "_LINE" & vbCr & sngX右.ToString("0.####") & "," & sngY右上.ToString("0.####") & vbCr & sngX右.ToString("0.####") & "," & sngY内上.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        strCmd = "_LINE" & vbCr & sngX右.ToString("0.####") & "," & sngY右下.ToString("0.####") & vbCr & sngX右.ToString("0.####") & "," & sngY内下.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        ' The outer edges run only between 外始 and 外終, leaving the chamfered length free.
        strCmd = "_LINE" & vbCr & sngX外始.ToString("0.####") & "," & sngY外上.ToString("0.####") & vbCr & sngX外終.ToString("0.####") & "," & sngY外上.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        strCmd = "_LINE" & vbCr & sngX外始.ToString("0.####") & "," & sngY外下.ToString("0.####") & vbCr & sngX外終.ToString("0.####") & "," & sngY外下.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        ' The bore lines span the full width, face to face.
        strCmd = "_LINE" & vbCr & sngX左.ToString("0.####") & "," & sngY内上.ToString("0.####") & vbCr & sngX右.ToString("0.####") & "," & sngY内上.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        strCmd = "_LINE" & vbCr & sngX左.ToString("0.####") & "," & sngY内下.ToString("0.####") & vbCr & sngX右.ToString("0.####") & "," & sngY内下.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        ' The chamfers join each shortened face end to the start of the outer edge, top and
        ' bottom.
        strCmd = "_LINE" & vbCr & sngX面取始.ToString("0.####") & "," & sngY左上.ToString("0.####") & vbCr & sngX面取終.ToString("0.####") & "," & sngY右上.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)
        strCmd = "_LINE" & vbCr & sngX面取始.ToString("0.####") & "," & sngY左下.ToString("0.####") & vbCr & sngX面取終.ToString("0.####") & "," & sngY右下.ToString("0.####") & vbCr & vbCr
        Call MSG送信(CInt(lngHandle), strCmd)

        ' When checked, the reference X moves to the far face in the drawing direction, so a
        ' following part starts there; Y stays the same. For width 4 drawn to the right from X =
        ' 100, X becomes 104.
        If chk基準点移動.Checked = True Then
            If rdo基準点1_1.Checked = True Then
                gsng基準点1X = sngX右
            Else
                gsng基準点1X = sngX左
            End If
        End If
    End Sub
   

    Private Sub btn基準点_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    btn基準点1.Click
        ' The form is disabled while 基準点指定 runs for reference point 1, and enabled again after it
        ' returns.
        Me.Enabled = False
        Call 基準点指定(Me, 1)
        Me.Enabled = True

    End Sub
End Class
