Imports System.Reflection
Imports 作図ツール

''' <summary>
''' The CAD jobs (reference point, CAD version, layer check, washer and O-ring), 部品, 軸関連 and the
''' 情報 calculators, each from the program's start on the stand-ins.
''' </summary>
<TestFixture>
Public Class PartsTests

    ''' <summary>
    ''' Runs before each test, so every test begins from the program's start on a freshly copied
    ''' data file and an emptied CAD log.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        ' Each pick is answered with 12.5,30, so every expected coordinate below is this point
        ' plus or minus sizes from the part tables. For example, the washer's 17.6 outer diameter
        ' gives Y 30 ± 8.8, which is 38.8 and 21.2.
        Fresh("12.5,30")
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' Fresh sets only the log, point and opened-state variables. These four switches are set
        ' by single tests, so they are cleared here; otherwise they would carry into the next test
        ' in the same process.
        For Each v In {"CADSTUB_NOCAD", "CADSTUB_CANCEL", "CADSTUB_VERSION", "CADSTUB_LAYERS"}
            Environment.SetEnvironmentVariable(v, Nothing)
        Next
    End Sub

    ''' <summary>Start → menu button → sub-menu button; returns the screen opened.</summary>
    Private Function 開く(Of T As Form)(メニュー As String, ボタン As String) As T
        ' Controls.Find searches nested containers (True) and returns an array. Index 0 throws
        ' when the screen has no control of that name, so a renamed button fails the test at the
        ' step that reaches for it.
        Click(CType(Start().Controls.Find(メニュー, True)(0), Button))
        Return 次(Of T)(ボタン)
    End Function

    ''' <summary>Clicks the named button of the screen on top; returns the screen it opens.</summary>
    Private Function 次(Of T As Form)(ボタン As String) As T
        ' The screen on top is the last visible, undisposed form in Application.OpenForms, so
        ' menus hidden or disposed by earlier steps are skipped. Last throws when no form is
        ' visible at all.
        Dim f = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Visible AndAlso Not x.IsDisposed)
        Click(CType(f.Controls.Find(ボタン, True)(0), Button))
        ' Opened gives Nothing when the click opened no screen of type T, so a wrong type shows up
        ' as a null reference in the caller.
        Return Opened(Of T)()
    End Function

    ''' <summary>戻る, then the same screen again from its menu: the settings are read back.</summary>
    Private Function 再び(Of T As Form)(f As Form, ボタン As String) As T
        ' Going back and reopening makes the screen load its settings again, so the asserts that
        ' follow test what was kept, not what the old controls still hold.
        Click(CType(f.Controls.Find("btn戻る", True)(0), Button))
        Return 次(Of T)(ボタン)
    End Function

    ''' <summary>基準点1 (the stand-in answers the pick), then 作図.</summary>
    Private Sub 作図(f As Form, Optional 基準点 As String = "btn基準点1")
        ' The pick comes first, because 作図 draws from the point that the CAD stub returned to the
        ' 基準点 button.
        Click(CType(f.Controls.Find(基準点, True)(0), Button))
        Click(CType(f.Controls.Find("btn作図", True)(0), Button))
    End Sub

    ''' <summary>The CAD log with each answer ended by "|".</summary>
    Private Function ログ() As String
        ' The stub logs one line per command or answer. Once LF is replaced, an empty line shows
        ' as "||", which is how the expected strings mark an Enter with no text.
        Return CadLog().Replace(vbLf, "|")
    End Function

    Private Function 行(sql As String) As String
        ' Query returns the first column of the first row. The SQL used here joins several columns
        ' with || so that one string covers them all.
        Return CStr(Query(sql))
    End Function

    ' ---------------------------------------------------------------- the CAD

    <Test>
    Public Sub ワッシャを取得した基準点に作図し基準点を残す()
        Dim f = 開く(Of frmワッシャ)("btn部品", "btnワッシャ")
        f.cbo型種類.SelectedIndex = 0       ' スプリングワッシャ 10: 17.6×10.2×2.5
        f.cbo呼び.SelectedIndex = 7
        f.rdo基準点1_1.Checked = True
        f.chk基準点移動.Checked = True
        作図(f)
        ' Traced from 12.5,30: outer 17.6 gives Y 38.8 and 21.2, inner 10.2 gives 35.1 and 24.9,
        ' and the 2.5 thickness puts the far face at X 15.
        Assert.That(ログ(), Does.Contain("ID|; pick 12.5000,30.0000,0.0000|_LINE|12.5,38.8|12.5,35.1||_LINE|12.5,21.2|12.5,24.9||_LINE|15,38.8|15,35.1||"))
        Assert.That(ログ(), Does.EndWith("_LINE|12.5,24.9|15,24.9||"))
        ' After reopening, the kept point must be 15,30, that is 12.5 plus the 2.5 thickness,
        ' because chk基準点移動 was checked.
        f = 再び(Of frmワッシャ)(f, "btnワッシャ")
        ' The point moved to the far face is kept, and so are the settings.
        Assert.That(行("SELECT 基準点1X || ',' || 基準点1Y FROM TM_基準点 WHERE 番号 = 1"), [Is].EqualTo("15,30"))
        Assert.That({f.cbo型種類.SelectedIndex, f.cbo呼び.SelectedIndex}, [Is].EqualTo({0, 7}))
        Assert.That(f.lbl外径_h.Text & f.chk基準点移動.Checked, [Is].EqualTo("17.6True"))
        Click(f.btn初期化)
        ' 初期化 asks through a message box. With no answer queued, the harness clicks that box's
        ' first button, so the reset goes ahead.
        Assert.That(f.cbo型種類.SelectedIndex & "," & f.cbo呼び.SelectedIndex & "," & f.chk基準点移動.Checked, [Is].EqualTo("0,0,False"))
        Assert.That(Messages, [Is].EqualTo({"初期化しますか？"}))
    End Sub

    <Test>
    Public Sub CADが無いと基準点の取消と無応答()
        ' Fixes the kept point at 7,8 so that the ESC case below can be told apart from the stub's
        ' own answer of 12.5,30.
        Execute("UPDATE TM_基準点 SET 基準点1X = 7, 基準点1Y = 8")
        ' Sets the pick's wait to 1 in the data file before the screen opens; the unanswered pick
        ' at the end of this test runs with it.
        Execute("UPDATE TM_全体オプション SET 指定待ち時間 = 1")
        Environment.SetEnvironmentVariable("CADSTUB_NOCAD", "1")
        Dim f = 開く(Of frmワッシャ)("btn部品", "btnワッシャ")
        作図(f)
        ' There are two messages because the 基準点1 click and the 作図 click each find no CAD and each
        ' report it, and nothing reaches the log.
        Assert.That(Messages, [Is].EqualTo({"AutoCAD か AutoCADLT を起動して下さい", "AutoCAD か AutoCADLT を起動して下さい"}))
        Assert.That(ログ(), [Is].Empty)

        ' ESC at the pick: no message, and the point is the one kept in TM_基準点.
        Environment.SetEnvironmentVariable("CADSTUB_NOCAD", Nothing)
        Environment.SetEnvironmentVariable("CADSTUB_CANCEL", "1")
        Messages.Clear()
        f.rdo基準点1_1.Checked = True
        作図(f)
        Assert.That(Messages, [Is].Empty)
        ' After ESC the drawing still goes ahead from the 7,8 kept in TM_基準点, which is why a _LINE
        ' starts at X 7.
        Assert.That(ログ(), Does.Contain("ID|; ESC (user)|").And.Contain("_LINE|7,"))

        ' No answer at all.
        Environment.SetEnvironmentVariable("CADSTUB_CANCEL", "wait")
        ' With "wait" the stub never answers. Only the pick is clicked here, and its message is
        ' the only one expected.
        Click(f.btn基準点1)
        Assert.That(Messages, [Is].EqualTo({"基準点を取得できません"}))
    End Sub

    <Test>
    Public Sub CADの版でUTF16かShiftJISを選ぶ()
        Environment.SetEnvironmentVariable("CADSTUB_VERSION", "2004")
        Dim f = 開く(Of frmOリング)("btn部品", "btnOリング")
        作図(f)
        ' SETVAR goes out in UTF-16 (the last CAD was 2007 or later); the answer turns the rest to Shift-JIS.
        Assert.That(ログ(), Does.StartWith("; encoding UTF-16|SETVAR|VERSION|; encoding Shift-JIS|ID|"))
        Assert.That(ログ(), Does.Contain("_CIRCLE"))
        ' After a 2004 answer the stored last version becomes 2, and after a 2008 answer (below)
        ' it becomes 1. In each run the SETVAR goes out in the encoding of the stored value, and
        ' the CAD's answer sets the encoding for the rest.
        Assert.That(行("SELECT 前回CADバージョン FROM TM_全体オプション WHERE 番号 = 1"), [Is].EqualTo("2"))

        ' Fresh restores the data file and empties the log. CADSTUB_VERSION is then overwritten
        ' here rather than cleared.
        Fresh()
        Environment.SetEnvironmentVariable("CADSTUB_VERSION", "2008")
        Execute("UPDATE TM_全体オプション SET 前回CADバージョン = 2")
        f = 開く(Of frmOリング)("btn部品", "btnOリング")
        作図(f)
        Assert.That(ログ(), Does.StartWith("; encoding Shift-JIS|SETVAR|VERSION|; encoding UTF-16|ID|"))
        Assert.That(行("SELECT 前回CADバージョン FROM TM_全体オプション WHERE 番号 = 1"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub Oリングを作図する()
        Dim f = 開く(Of frmOリング)("btn部品", "btnOリング")
        f.cbo型種類.SelectedIndex = 1
        f.cbo呼び.SelectedIndex = 3       ' G40: 内径 40, 線径 3.1
        f.cboハメ状態.SelectedIndex = 0    ' 内径
        f.cbo基準位置.SelectedIndex = 0    ' 左
        作図(f)
        ' Centres at X 12.5 + 1.55, Y 30 ± (40 + 3.1) / 2; radius 1.55.
        Assert.That(ログ(), Does.EndWith("ID|; pick 12.5000,30.0000,0.0000|_CIRCLE|14.05,51.55|1.55|_CIRCLE|14.05,8.45|1.55|"))
        f = 再び(Of frmOリング)(f, "btnOリング")
        Assert.That({f.cbo型種類.SelectedIndex, f.cbo呼び.SelectedIndex, f.cboハメ状態.SelectedIndex, f.cbo基準位置.SelectedIndex}, [Is].EqualTo({1, 3, 0, 0}))
        Click(f.btn初期化)
        Assert.That(行("SELECT 型種類 || 呼び_G || ハメ状態 || 基準位置 FROM TM_Oリング WHERE 作図番号 = 0"),
                    [Is].EqualTo(f.cbo型種類.SelectedIndex & f.cbo呼び.SelectedIndex & f.cboハメ状態.SelectedIndex & f.cbo基準位置.SelectedIndex))
    End Sub

    <Test>
    Public Sub 無い画層はレイヤーがありませんと告げ作図しない()
        ' -1 is VB's True in these stored flags: use existing layers and check them, under the
        ' figure and dimension layer names given.
        Execute("UPDATE TM_全体オプション SET 既存レイヤー使用 = -1, レイヤーチェック = -1, 図形線レイヤー名 = '外形', 寸法線レイヤー名 = '寸法'")
        ' The stub reports these ;-separated layers. 寸法 is absent, so the check stops at the
        ' dimension layer.
        Environment.SetEnvironmentVariable("CADSTUB_LAYERS", "0;外形")
        Dim f = 開く(Of frmDカット)("btn軸関連", "btnDカット")
        入力(f.txt径, "20")
        入力(f.txt底幅, "17")
        作図(f)
        Assert.That(Messages, [Is].EqualTo({"寸法レイヤーがありません"}))
        ' The layer list is asked for (-LAYER ?) before any line, and no _LINE follows the failed
        ' check.
        Assert.That(ログ(), Does.Contain("-LAYER|?|").And.Not.Contain("_LINE"))

        Fresh()
        Execute("UPDATE TM_全体オプション SET 既存レイヤー使用 = -1, レイヤーチェック = -1, 図形線レイヤー名 = '外形', 寸法線レイヤー名 = '寸法'")
        Environment.SetEnvironmentVariable("CADSTUB_LAYERS", "0;外形;寸法")
        f = 開く(Of frmDカット)("btn軸関連", "btnDカット")
        入力(f.txt径, "20")
        入力(f.txt底幅, "17")
        作図(f)
        Assert.That(Messages, [Is].Empty)
        ' With both layers present, the figure layer is made current before the first line is
        ' drawn.
        Assert.That(ログ(), Does.Contain("|GRAPHSCR|-LAYER|S|外形||CELTSCALE|1|_LINE|"))
    End Sub

    ' ---------------------------------------------------------------- 部品

    <Test>
    Public Sub ベアリングを作図する()
        Dim f = 開く(Of frmベアリング)("btn部品", "btnベアリング")
        f.cbo作図種類.SelectedIndex = 1
        f.cbo呼び.SelectedIndex = 4         ' 6204: 47×20×14
        f.rdo基準点1_2.Checked = True
        作図(f)
        ' 6204 is 47×20×14: Y 30 ± 23.5 and 30 ± 10, and 基準点1_2 puts the other face 14 to the
        ' left, at X −1.5.
        Assert.That(ログ(), Does.Contain("|_LINE|12.5,53.5|12.5,40||_LINE|12.5,6.5|12.5,20||_LINE|-1.5,53.5|-1.5,40||"))
        Assert.That(ログ(), Does.EndWith("|_LINE|12.5,6.5|-1.5,20||"))
        f = 再び(Of frmベアリング)(f, "btnベアリング")
        ' After reopening, 作図種類 index 1 shows as 6200, with 呼び index 4 and the second point option
        ' kept.
        Assert.That(f.cbo作図種類.Text & " " & f.cbo呼び.SelectedIndex & " " & f.rdo基準点1_2.Checked, [Is].EqualTo("6200 4 True"))
        Click(f.btn初期化)
        Assert.That(f.cbo作図種類.SelectedIndex & " " & f.cbo呼び.SelectedIndex, [Is].EqualTo("0 0"))
    End Sub

    <Test>
    Public Sub ベアリングを寸法で検索して選ぶ()
        Dim f = 開く(Of frmベアリング)("btn部品", "btnベアリング")
        Click(f.btn検索)
        Dim s = Opened(Of frmベアリング検索)()
        入力(s.txt外径, "47")
        入力(s.txt内径, "21")
        Click(s.btn検索)
        ' No bearing is 47×21, so the grid is empty and 入力 stays disabled.
        Assert.That(s.tdbgベアリング.RowCount & " " & s.btn入力.Enabled, [Is].EqualTo("0 False"))
        入力(s.txt内径, "20")
        入力(s.txt幅, "14")
        Click(s.btn検索)
        ' Each search lists its matches under the same seven columns.
        Assert.That(s.tdbgベアリング.Columns.Count, [Is].EqualTo(7))
        Assert.That(s.tdbgベアリング.RowCount, [Is].EqualTo(2))
        Assert.That(s.tdbgベアリング(1, 0), [Is].EqualTo("7204"))
        ' The user double-clicks the second row: the screen closes in the grid's DoubleClick.
        Dim d = s.tdbgベアリング.Controls.OfType(Of DataGridView)().First()
        Dim r = d.GetCellDisplayRectangle(0, 1, False)
        ' A mouse message carries the client point in lParam, with Y in the high 16 bits and X in
        ' the low 16. The +5 places it inside the first cell of the second row.
        Dim at = New IntPtr((r.Y + 5) << 16 Or (r.X + 5))
        For Each m In {&H201, &H202, &H203, &H202}    ' WM_LBUTTONDOWN, UP, DBLCLK, UP
            ' WndProc is protected, so it is invoked by reflection. This feeds the grid the same
            ' message sequence a real double-click produces.
            GetType(DataGridView).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(d, {Message.Create(d.Handle, m, New IntPtr(1), at)})
        Next
        Pump()
        f = Opened(Of frmベアリング)()
        Assert.That(f.cbo作図種類.Text & " " & f.lbl外径_h.Text & " " & f.lbl内径_h.Text, [Is].EqualTo("7200 47 20"))
        ' The chosen bearing is kept as 作図種類 7, with 呼び_7200 at index 4.
        Assert.That(行("SELECT 作図種類 || ',' || 呼び_7200 FROM TM_ベアリング WHERE 作図番号 = 1"), [Is].EqualTo("7,4"))
    End Sub

    <Test>
    Public Sub スナップリング溝を寸法付きで作図する()
        Dim f = 開く(Of frmスナップリング)("btn部品", "btnスナップリング")
        f.cbo図形種類.SelectedIndex = 2    ' 軸C溝
        f.cbo呼び_軸C.SelectedIndex = 10   ' 13: groove 12.4 wide 1.15
        f.chk寸法使用.Checked = True
        作図(f)
        ' The 12.4 groove gives Y 30 ± 6.2, which is 36.2 and 23.8. Its 1.15 width reaches back
        ' from X 12.5 to 11.35.
        Assert.That(ログ(), Does.Contain("|_LINE|11.35,36.2|12.5,36.2||_LINE|11.35,23.8|12.5,23.8||"))
        Assert.That(ログ(), Does.Contain("|_DIMPOST|φ<>\H0.8x;\S 0^-0.11;\H1.25x;|_DIMLINEAR|12.5,23.8|12.5,36.2|V|"))
        Assert.That(ログ(), Does.Contain("|_DIMLINEAR|11.35,36.5|12.5,36.5|H|"))
        f = 再び(Of frmスナップリング)(f, "btnスナップリング")
        Assert.That(f.cbo図形種類.SelectedIndex & " " & f.cbo呼び_軸C.Text, [Is].EqualTo("2 13"))
        Click(f.btn初期化)
        Assert.That(f.cbo図形種類.SelectedIndex & " " & f.cbo呼び_軸C.SelectedIndex, [Is].EqualTo("0 0"))
    End Sub

    <Test>
    Public Sub アダプタナットを作図する()
        Dim f = 開く(Of frmアダプタナット)("btn部品", "btnアダプタナット")
        f.cbo基準サイズ.SelectedIndex = 2    ' M15 AN02 25×15×5
        f.rdo基準点1_1.Checked = True
        作図(f)
        ' For 25×15×5: Y 30 ± 12.5 and 30 ± 7.5, and the 5 thickness puts the far face at X 17.5.
        Assert.That(ログ(), Does.Contain("|_LINE|12.5,42.5|12.5,37.5||_LINE|12.5,17.5|12.5,22.5||_LINE|17.5,40.5|17.5,37.5||"))
        Assert.That(ログ(), Does.EndWith("|_LINE|16.3453,17.5|17.5,19.5||"))
        f = 再び(Of frmアダプタナット)(f, "btnアダプタナット")
        Assert.That(f.cbo基準サイズ.SelectedIndex & " " & f.lbl外径_h.Text, [Is].EqualTo("2 25"))
        Click(f.btn初期化)
        Assert.That(f.cbo基準サイズ.SelectedIndex & " " & f.lbl外径_h.Text, [Is].EqualTo("0 18"))
    End Sub

    <Test>
    Public Sub アダプタワッシャを作図する()
        Dim f = 開く(Of frmアダプタワッシャ)("btn部品", "btnアダプタワッシャ")
        f.cbo基準サイズ.SelectedIndex = 2    ' M15 AN02 28×15×1
        f.rdo基準点1_1.Checked = True
        作図(f)
        ' The 15 bore gives Y 37.5 and 22.5, and the thickness of 1 puts the far face at X 13.5.
        Assert.That(ログ(), Does.Contain("|_LINE|12.5,40.0776|12.5,37.5||_LINE|12.5,19.9224|12.5,22.5||_LINE|13.5,40.5|13.5,37.5||"))
        Assert.That(ログ(), Does.EndWith("|_LINE|12.5,22.5|13.5,22.5||"))
        f = 再び(Of frmアダプタワッシャ)(f, "btnアダプタワッシャ")
        Assert.That(f.cbo基準サイズ.SelectedIndex & " " & f.lbl外径_h.Text, [Is].EqualTo("2 28"))
        Click(f.btn初期化)
        Assert.That(f.cbo基準サイズ.SelectedIndex & " " & f.lbl外径_h.Text, [Is].EqualTo("0 21"))
    End Sub

    <Test>
    Public Sub 六角ボルトを基準線付きで作図する()
        Dim f = 開く(Of frmネジ)("btn部品", "btnネジ")
        f.cbo図形種類.SelectedIndex = 1
        f.cbo基準サイズ_六角.SelectedIndex = 5    ' M10: head 19.6 × 7, length 15
        f.rdo作図向き_1.Checked = True
        f.rdo作図数_1.Checked = True
        f.chk基準線使用.Checked = False
        ' 余分長さ can only be edited while 基準線使用 is checked.
        Assert.That(f.txt余分長さ.Enabled, [Is].False)
        f.chk基準線使用.Checked = True
        Assert.That(f.txt余分長さ.Enabled, [Is].True)
        入力(f.txt余分長さ, "3")

        ' 山無し長さ at least 首下長さ: the code's message and no drawing.
        入力(f.txt山無し長さ, "15")
        作図(f, "btn基準点1_1")
        ' Equal lengths (15 and 15) already raise the message, and nothing is drawn.
        Assert.That(Messages, [Is].EqualTo({"山無し長さが首下長さ以上になっています"}))
        Assert.That(ログ(), Does.Not.Contain("_LINE"))

        入力(f.txt山無し長さ, "10")
        Click(f.btn作図)
        ' The 19.6 × 7 head is drawn left of the point: Y 30 ± 9.8 and X 12.5 − 7 = 5.5. The base
        ' line then runs from 5.5 − 3 = 2.5 to 12.5 + 15 + 3 = 30.5.
        Assert.That(ログ(), Does.Contain("|_LINE|5.5,39.8|12.5,39.8||_LINE|5.5,20.2|12.5,20.2||"))
        Assert.That(ログ(), Does.EndWith("|_LINE|2.5,30|30.5,30||"))

        ' With a spring washer (2.5 thick) base point 1 is the washer face farther from the head
        ' in every orientation: horizontal, the head's face at X 12.5 − 2.5; vertical (point 2
        ' straight below) at Y 30 + 2.5; slanted along (0.8, −0.6) at 2.5 back, (10.5, 31.5).
        f.chkスプリングワッシャ.Checked = True
        ' The log is emptied so that StartsWith sees only this drawing.
        File.WriteAllText(LogFile, "")
        Click(f.btn作図)
        Assert.That(ログ(), Does.StartWith("_LINE|3,39.8|10,39.8||"))
        f.cbo使用点数.SelectedIndex = 1
        ' The two ;-separated points are answered in turn, to 基準点1_1 and then to 基準点2.
        Environment.SetEnvironmentVariable("CADSTUB_POINT", "12.5,30;12.5,0")
        File.WriteAllText(LogFile, "")
        Click(f.btn基準点1_1) : Click(f.btn基準点2) : Click(f.btn作図)
        ' Point 2 lies straight below, so the head rises from 30 + 2.5 = 32.5 to 39.5 (adding the
        ' 7 head height), at half the 19.6 width, X 12.5 + 9.8 = 22.3.
        Assert.That(ログ(), Does.Contain("|_LINE|22.3,39.5|22.3,32.5||"))
        ' Point 2 lies (4, −3) from point 1, and dividing by the length 5 gives the direction
        ' (0.8, −0.6) named above.
        Environment.SetEnvironmentVariable("CADSTUB_POINT", "12.5,30;16.5,27")
        File.WriteAllText(LogFile, "")
        Click(f.btn基準点1_1) : Click(f.btn基準点2) : Click(f.btn作図)
        Assert.That(ログ(), Does.Contain("|_LINE|10.78,43.54|16.38,39.34||"))
        f = 再び(Of frmネジ)(f, "btnネジ")
        Assert.That(f.cbo図形種類.SelectedIndex & " " & f.cbo基準サイズ_六角.Text & " " & f.txt余分長さ.Text & " " & f.txt山無し長さ.Text, [Is].EqualTo("1 M10 3 10"))
        Click(f.btn初期化)
        Assert.That(f.cbo図形種類.SelectedIndex & " " & f.txt余分長さ.Text, [Is].EqualTo("0 5"))
    End Sub

    ' ---------------------------------------------------------------- 軸関連

    <Test>
    Public Sub ナット下ネジを菊座溝と寸法と引出線で作図する()
        Dim f = 開く(Of frmナット下ネジ)("btn軸関連", "btnナット下ネジ")
        f.cbo基準サイズ.SelectedIndex = 2     ' M15 P1, root 14, slot 4.5 × 2
        f.chkワッシャ下キー使用.Checked = True
        f.chk寸法使用.Checked = True
        f.chk引出線使用.Checked = True
        入力(f.txtネジ長さ, "30")
        作図(f)
        ' The slot, its arc included, must reach the 30 thread length; until txtキー長さ is set, the
        ' check stops the drawing.
        Assert.That(Messages, [Is].EqualTo({"溝長さを円弧部を含めてネジ長さ以上にしてください"}))
        Assert.That(ログ(), Does.Not.Contain("_LINE"))

        入力(f.txtキー長さ, "35")
        Click(f.btn作図)
        ' The root of 14 gives Y 30 ± 7, and the thread runs 30 from X 12.5 to 42.5.
        Assert.That(ログ(), Does.Contain("|_LINE|12.5,37|42.5,37||_LINE|12.5,23|42.5,23||"))
        ' The 4.5-wide slot, 35 long, ends at X 47.5. Its arc centre is 2.25 back, at 45.25, and
        ' the arc passes through Y 30 ± 2.25.
        Assert.That(ログ(), Does.Contain("|_ARC|45.25,27.75|47.5,30|45.25,32.25|"))
        Assert.That(ログ(), Does.Contain("|_DIMLINEAR|").And.Contain("|4.5×2").And.Contain("|菊座溝|").And.Contain("|M15×P1|"))
        f = 再び(Of frmナット下ネジ)(f, "btnナット下ネジ")
        Assert.That(f.cbo基準サイズ.SelectedIndex & " " & f.txtネジ長さ.Text & " " & f.txtキー長さ.Text & " " & f.chkワッシャ下キー使用.Checked, [Is].EqualTo("2 30 35 True"))
        ' Drawn again as read back, the size untouched: the chamfers from the root (14) to M15 still run at 45°.
        File.WriteAllText(LogFile, "")
        作図(f)
        ' The chamfer is at 45°: root radius 7 to nominal radius 7.5 is 0.5, taken over X 42.5 to
        ' 43.
        Assert.That(ログ(), Does.Contain("|_LINE|42.5,37|43,37.5||_LINE|42.5,23|43,22.5||"))
        Click(f.btn初期化)
        Assert.That(f.txtネジ長さ.Text & " " & f.chkワッシャ下キー使用.Checked, [Is].EqualTo("0 False"))
    End Sub

    <Test>
    Public Sub キー溝を寸法と引出線で作図する()
        Dim f = 開く(Of frmキー)("btn軸関連", "btnキー")
        f.rdo作図向き_1.Checked = True
        f.chk寸法使用.Checked = True
        f.chk引出線使用.Checked = True
        入力(f.txt径, "30")
        入力(f.txt幅, "8")
        入力(f.txt深さ, "4")
        入力(f.txt距離, "10")
        入力(f.txt長さ, "4")
        作図(f)
        ' The length of 4 is below the width of 8, so nothing is drawn.
        Assert.That(Messages, [Is].EqualTo({"長さを幅以上にして下さい"}))
        Assert.That(ログ(), Does.Not.Contain("_LINE"))

        入力(f.txt長さ, "40")
        Click(f.btn作図)
        ' The distance of 10 starts the slot at X 22.5. The width of 8 gives Y 34 and 26, and the
        ' length of 40 ends at 62.5, so the arc centre is 4 back, at 58.5.
        Assert.That(ログ(), Does.Contain("|_LINE|22.5,34|58.5,34||_LINE|22.5,26|58.5,26||_ARC|C|58.5,30|58.5,26|58.5,34|"))
        Assert.That(ログ(), Does.Contain("|_DIMLINEAR|22.5,8|62.5,30|H|").And.Contain("|8\H0.8x;\SN9^;\H1.25x;×4").And.Contain("|\A0;キー溝|"))
        ' A preset brings its own leader text scale (1 for 通常).
        f.cbo一括寸法.SelectedIndex = 1
        Click(f.btn作図)
        ' The preset's scale gives \H1x in both places where the default gave 0.8x and 1.25x.
        Assert.That(ログ(), Does.Contain("|8\H1x;\SN9^;\H1x;×4"))
        f = 再び(Of frmキー)(f, "btnキー")
        Assert.That(f.txt径.Text & " " & f.txt幅.Text & " " & f.txt長さ.Text & " " & f.txt距離.Text, [Is].EqualTo("30 8 40 10"))
        Click(f.btn初期化)
        Assert.That(f.txt長さ.Text & " " & f.chk引出線使用.Checked, [Is].EqualTo("0 False"))
    End Sub

    <Test>
    Public Sub Dカットを寸法付きで作図する()
        Dim f = 開く(Of frmDカット)("btn軸関連", "btnDカット")
        f.rdo作図向き_1.Checked = True
        f.chk寸法使用.Checked = True
        入力(f.txt径, "20")
        入力(f.txt底幅, "20")
        入力(f.txt長さ, "30")
        作図(f)
        Assert.That(Messages, [Is].EqualTo({"径を底幅より大きくして下さい"}))
        Assert.That(ログ(), Does.Not.Contain("_LINE"))

        入力(f.txt底幅, "17")
        Click(f.btn作図)
        ' Half the flat's height: √(10² − 8.5²) = 5.2678.
        Assert.That(ログ(), Does.Contain("|_LINE|12.5,35.2678|42.5,35.2678||_LINE|12.5,24.7322|42.5,24.7322||"))
        Assert.That(ログ(), Does.Contain("|_DIMPOST|<>|_DIMLINEAR|12.5,20|42.5,24.7322|H|"))
        f = 再び(Of frmDカット)(f, "btnDカット")
        Assert.That(f.txt径.Text & " " & f.txt底幅.Text & " " & f.txt長さ.Text, [Is].EqualTo("20 17 30"))
        Click(f.btn初期化)
        Assert.That(f.txt径.Text & " " & f.txt底幅.Text, [Is].EqualTo("0 0"))
    End Sub

    <Test>
    Public Sub 一括寸法が無くても寸法のある画面が開く()
        ' Only row 0 of TM_一括寸法 is left, so each screen with dimensions must still open, with that
        ' single item in its preset list.
        Execute("DELETE FROM TM_一括寸法 WHERE 番号 > 0")
        Assert.That(開く(Of frmキー)("btn軸関連", "btnキー").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        ' Each 再び goes back from the given screen and opens the next one from the same sub-menu.
        Assert.That(再び(Of frmナット下ネジ)(Opened(Of frmキー)(), "btnナット下ネジ").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Assert.That(再び(Of frmDカット)(Opened(Of frmナット下ネジ)(), "btnDカット").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        ' Screens under other menus are reached by walking back to the main menu and out again.
        Click(Opened(Of frmDカット)().btn戻る)
        Click(Opened(Of frm軸関連)().btn戻る)
        Click(Opened(Of frmメインメニュー)().btn部品)
        Assert.That(次(Of frmスナップリング)("btnスナップリング").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Click(Opened(Of frmスナップリング)().btn戻る)
        Click(Opened(Of frm部品)().btn戻る)
        Click(Opened(Of frmメインメニュー)().btn寸法関連)
        Assert.That(次(Of frm引出線)("btn引出線").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Assert.That(再び(Of frm面取り寸法)(Opened(Of frm引出線)(), "btn面取り寸法").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Assert.That(再び(Of frm面指定矢印)(Opened(Of frm面取り寸法)(), "btn面指定矢印").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Click(Opened(Of frm面指定矢印)().btn戻る)
        Click(Opened(Of frm寸法関連)().btn戻る)
        Assert.That(次(Of frmネジ穴)("btnネジ穴").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Click(Opened(Of frmネジ穴)().btn戻る)
        Assert.That(次(Of frmボックス)("btnボックス").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Click(Opened(Of frmボックス)().btn戻る)
        Assert.That(次(Of frm流水路)("btn流水路").cbo一括寸法.Items.Count, [Is].EqualTo(1))
        Click(Opened(Of frm流水路)().btn戻る)
        Assert.That(次(Of frm角処理)("btn角処理").cbo一括寸法.Items.Count, [Is].EqualTo(1))
    End Sub

    ' ---------------------------------------------------------------- 情報

    <Test>
    Public Sub クラウンの中央径を求めて残す()
        Dim f = 開く(Of frmクラウン)("btn情報", "btnクラウン")
        f.cbo計算目的.SelectedIndex = 2     ' 中央径
        f.rdo径方向_1.Checked = True        ' 凸
        入力(f.txt幅, "12")
        入力(f.txtR, "10")
        入力(f.txt端径, "16")
        ' Sagitta 10 − √(100 − 36) = 2.
        Assert.That(f.txt中央径.Text, [Is].EqualTo("20"))
        f.rdo径方向_2.Checked = True        ' 凹
        Assert.That(f.txt中央径.Text, [Is].EqualTo("12"))
        f.cbo計算目的.SelectedIndex = 3     ' 端径, from the computed 中央径
        ' With purpose 3, 端径 is worked back from the 中央径 of 12 in the concave direction, which
        ' returns 16.
        Assert.That(f.txt端径.Text, [Is].EqualTo("16"))
        f = 再び(Of frmクラウン)(f, "btnクラウン")
        Assert.That(f.txt中央径.Text & " " & f.txt端径.Text, [Is].EqualTo("12 16"))
        ' The kept row holds the last 中央径 and 端径 and the purpose index 3.
        Assert.That(行("SELECT 中央径 || ',' || 端径 || ',' || 計算目的 FROM TM_クラウン WHERE 作図番号 = 1"), [Is].EqualTo("12,16,3"))
        Click(f.btn初期化)
        Assert.That(f.txt幅.Text & " " & f.cbo計算目的.SelectedIndex, [Is].EqualTo("0 0"))
    End Sub

    <Test>
    Public Sub 円弧溝のRを求めて残す()
        Dim f = 開く(Of frm円弧溝)("btn情報", "btn円弧溝")
        f.cbo計算目的.SelectedIndex = 0     ' R
        入力(f.txt幅, "12")
        入力(f.txt深さ, "2")
        ' (6² + 2²) / (2 × 2) = 10.
        Assert.That(f.txtR.Text, [Is].EqualTo("10"))
        f = 再び(Of frm円弧溝)(f, "btn円弧溝")
        Assert.That(f.txtR.Text, [Is].EqualTo("10"))
        ' printf with %g drops the fractional zeros a REAL would otherwise print, so the values
        ' compare as 10,12,2.
        Assert.That(行("SELECT printf('%g,%g,%g', R, 幅, 深さ) FROM TM_円弧溝 WHERE 作図番号 = 1"), [Is].EqualTo("10,12,2"))
        Click(f.btn初期化)
        Assert.That(f.txtR.Text & " " & f.txt幅.Text, [Is].EqualTo("0 0"))
    End Sub
End Class
