Imports 作図ツール

''' <summary>The program's start, the trial, the version check and the upgrade.</summary>
<TestFixture>
Public Class StartTests

    ''' <summary>
    ''' Each test begins from Fresh(), and several tests call it again partway through to start a
    ''' second case from the same baseline.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    <Test>
    Public Sub メインメニューがボタンを表示する()
        ' Start() returns the main menu form. The three buttons are combined with a
        ' non-short-circuit And, so each of them is read before the single assertion.
        Dim menu = Start()
        Assert.That(menu, [Is].Not.Null)
        Assert.That(menu.Visible, [Is].True)
        Assert.That(menu.btn終了.Visible And menu.btnネジ穴.Visible And menu.btnバージョン.Visible, [Is].True)

        ' With no materials in TS_材質 the start still reaches the menu.
        Fresh()
        ' The text Child() returns holds MENU once the menu is reached. Emptying TS_材質 must not
        ' produce the material-table error message.
        Execute("DELETE FROM TS_材質")
        Assert.That(Child(), Does.Contain("MENU").And.Not.Contain("材質テーブルに異常があります"))
    End Sub

    <Test>
    Public Sub 初回起動は試用開始日を記録し図面作成とバックアップ読込を閉じる()
        Dim menu = Start()
        ' On a first start, TM_日時 holds today's date as the trial start and no message is shown.
        ' Until registration, 図面作成 and バックアップ読込 are disabled, while 部品 and the registration button
        ' stay usable.
        Assert.That(CDate(Query("SELECT 日時 FROM TM_日時")), [Is].EqualTo(Today))
        Assert.That(Messages, [Is].Empty)
        Assert.That(menu.btn図面作成.Enabled Or menu.btnバックアップ読込.Enabled, [Is].False)
        Assert.That(menu.btn部品.Enabled And menu.btnレジストキー入力.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub 二回目の起動は試用期間を告げ三十日を過ぎると画面を閉じる()
        ' A start date exactly 30 days back is still inside the trial: the message quotes that
        ' date and 部品 stays enabled. The date is written as yyyy-MM-dd HH:mm:ss so that CDate can
        ' read it back.
        Execute("INSERT INTO TM_日時 (日時) VALUES ('" & Today.AddDays(-30).ToString("yyyy-MM-dd HH:mm:ss") & "')")
        Dim menu = Start()
        Assert.That(Messages, [Is].EqualTo({"試用期間は " & Today.AddDays(-30) & " から30日です"}))
        Assert.That(menu.btn部品.Enabled, [Is].True)

        Fresh()
        ' One more day, 31 days back, is past the limit. The last message refuses use and 部品,
        ' オプション and 図面作成 are disabled, while 変換出力 and レジストキー入力 stay enabled.
        Execute("INSERT INTO TM_日時 (日時) VALUES ('" & Today.AddDays(-31).ToString("yyyy-MM-dd HH:mm:ss") & "')")
        menu = Start()
        Assert.That(Messages.Last(), [Is].EqualTo("30日を過ぎているので使用出来ません"))
        Assert.That(menu.btn部品.Enabled Or menu.btnオプション.Enabled Or menu.btn図面作成.Enabled, [Is].False)
        Assert.That(menu.btn変換出力.Enabled And menu.btnレジストキー入力.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub 新しいデータファイルは読込まない()
        ' The upgrade test below brings files to revision 3, so revision 4 is newer than the
        ' program. The run prints the refusal and never reaches MENU.
        Execute("UPDATE TM_バージョン SET リビジョン = 4")
        Dim run = Child()
        Assert.That(run, Does.Contain("ソフトのバージョンより新しいデータファイルは読込出来ません"))
        Assert.That(run, Does.Not.Contain("MENU"))
    End Sub

    <Test>
    Public Sub 一つ前の版のデータファイルは更新される()
        ' Dropping the columns TM_精度表 gains at revision 3 and setting revision 2 makes a file one
        ' step old. After Start the revision reads 3, 保証静止時単位 exists again, and kurarabk.mdb is
        ' present in Bin.
        For Each c In {"目標値と保証値", "保証真円度", "保証真円度単位", "保証円筒度", "保証円筒度単位", "保証静止時", "保証静止時単位"}
            Execute("ALTER TABLE TM_精度表 DROP COLUMN " & c)
        Next
        Execute("UPDATE TM_バージョン SET リビジョン = 2")
        Dim menu = Start()
        Assert.That(menu, [Is].Not.Null)
        Assert.That(CInt(Query("SELECT リビジョン FROM TM_バージョン")), [Is].EqualTo(3))
        Assert.That(CInt(Query("SELECT COUNT(*) FROM pragma_table_info('TM_精度表') WHERE name = '保証静止時単位'")), [Is].EqualTo(1))
        Assert.That(File.Exists(Path.Combine(Bin, "kurarabk.mdb")), [Is].True)

        ' A 1.7.1 file: a roll with the old ゴム巻使用 flag on keeps its rubber as ゴム巻.
        Fresh()
        ' ゴム巻 is replaced by the older ゴム巻使用 flag, and figure 1 is inserted with the flag at -1
        ' (True). After the upgrade from revision 1 the result is 0:0,1:1: figure 0 gets ゴム巻 0 and
        ' figure 1 gets 1.
        Execute("ALTER TABLE TM_ロール DROP COLUMN ゴム巻")
        Execute("ALTER TABLE TM_ロール ADD COLUMN ゴム巻使用 BIT DEFAULT 0")
        Execute("INSERT INTO TM_ロール (図形番号, ゴム巻使用) VALUES (1, -1)")
        Execute("UPDATE TM_バージョン SET リビジョン = 1")
        Start()
        Assert.That(Query("SELECT group_concat(図形番号 || ':' || ゴム巻) FROM (SELECT * FROM TM_ロール ORDER BY 図形番号)"), [Is].EqualTo("0:0,1:1"))

        ' A 1.3.0 file whose added columns are there already (a second run) is upgraded, not refused;
        ' its TM_ロール keeps the notation columns of that time, which the 1.5.2 step reads.
        Fresh()
        ' The notation columns added as BYTE, with the version set to minor 3, revision 0,
        ' describe a file of that release. The expected 703 is minor 7 × 100 + revision 3, and no
        ' message containing 異常 may appear on the way.
        For Each c In {"外径_表記", "ゴム巻径_表記", "内径_表記", "左開先径_表記", "右開先径_表記"}
            Execute("ALTER TABLE TM_ロール ADD COLUMN " & c & " BYTE")
        Next
        Execute("UPDATE TM_バージョン SET マイナー = 3, リビジョン = 0")
        Assert.That(Child(), Does.Contain("MENU").And.Not.Contain("異常"))
        Assert.That(CInt(Query("SELECT マイナー * 100 + リビジョン FROM TM_バージョン")), [Is].EqualTo(703))
    End Sub
End Class

''' <summary>Registration, exit, backup restore, version and help from the menu.</summary>
<TestFixture>
Public Class MenuTests

    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    <Test>
    Public Sub レジストキーは違うキーを断りコードのキーで登録する()
        Click(Start().btnレジストキー入力)
        Dim reg = Opened(Of frmレジストキー入力)()
        ' A key one character short of the accepted one is refused and レジスト stays 0. The full key
        ' sets it to -1, hides the registration button and enables 図面作成, which then opens its
        ' screen.
        reg.txtレジストキー.Text = "ku12ra34ra5"
        Click(reg.btn入力)
        Assert.That(Messages.Last(), [Is].EqualTo("レジストキーが違います"))
        Assert.That(CInt(Query("SELECT レジスト FROM TM_レジスト")), [Is].EqualTo(0))

        reg.txtレジストキー.Text = "ku12ra34ra56"
        Click(reg.btn入力)
        Assert.That(Messages.Last(), [Is].EqualTo("御購入ありがとうございます"))
        Assert.That(CInt(Query("SELECT レジスト FROM TM_レジスト")), [Is].EqualTo(-1))
        Dim menu = Opened(Of frmメインメニュー)()
        Assert.That(menu.btn図面作成.Enabled And Not menu.btnレジストキー入力.Visible, [Is].True)
        Click(menu.btn図面作成)
        Assert.That(Opened(Of frm図面作成)(), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub 終了は整理し登録済みなら最適化してバックアップを書く()
        ' A TM_軸径 row for figure 999 is the leftover the exit must remove. Answering No keeps the
        ' menu open; Yes closes it with the farewell message, deletes the row and, as the copy is
        ' unregistered, writes no kurarabk.mdb.
        Execute("INSERT INTO TM_軸径 (通し番号, 図形番号, 番号) VALUES (9000, 999, 1)")
        Answer(DialogResult.No)
        Click(Start().btn終了)
        Assert.That(Opened(Of frmメインメニュー)(), [Is].Not.Null)
        Answer(DialogResult.Yes)
        Click(Opened(Of frmメインメニュー)().btn終了)
        Assert.That(Messages.Last(), [Is].EqualTo("クララを終了します"))
        Assert.That(Opened(Of frmメインメニュー)(), [Is].Null)
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_軸径 WHERE 図形番号 = 999")), [Is].EqualTo(0))
        Assert.That(File.Exists(Path.Combine(Bin, "kurarabk.mdb")), [Is].False)

        ' Once registered, exit leaves kurarabk.mdb and no kuTMP.mdb behind, and the data file
        ' still passes SQLite's integrity_check.
        Execute("UPDATE TM_レジスト SET レジスト = -1")
        Answer(DialogResult.Yes)
        Click(Start().btn終了)
        Assert.That(File.Exists(Path.Combine(Bin, "kurarabk.mdb")) And Not File.Exists(Path.Combine(Bin, "kuTMP.mdb")), [Is].True)
        Assert.That(Query("PRAGMA integrity_check"), [Is].EqualTo("ok"))
    End Sub

    <Test>
    Public Sub バックアップ読込は選んだファイルを版を上げて使い新しい版は断る()
        Dim backup = Path.Combine(Bin, "backup.mdb")
        ' The backup is made one revision old (revision 2, a column dropped) and is marked with
        ' 基準点1X = 123. After reading it, the marker shows the chosen file is in use and revision 3
        ' shows it was upgraded.
        Execute("ALTER TABLE TM_精度表 DROP COLUMN 保証静止時単位")
        Execute("UPDATE TM_バージョン SET リビジョン = 2")
        Execute("UPDATE TM_基準点 SET 基準点1X = 123 WHERE 番号 = 1")
        File.Copy(DataFile, backup, True)
        ' A registered copy reads the chosen file; はい, the first button, answers the confirmation.
        Dim 読込 = Sub(chosen As String)
                     Fresh()
                     Execute("UPDATE TM_レジスト SET レジスト = -1")
                     Dim menu = Start()
                     FileAnswer = chosen
                     Click(menu.btnバックアップ読込)
                 End Sub
        読込(backup)
        Assert.That(Messages, [Is].EqualTo({"現在のデータを破棄してバックアップ読込を行います", "バックアップ読込が完了しました"}))
        Assert.That(CSng(Query("SELECT 基準点1X FROM TM_基準点 WHERE 番号 = 1")), [Is].EqualTo(123))
        Assert.That(CInt(Query("SELECT リビジョン FROM TM_バージョン")), [Is].EqualTo(3))

        Fresh()
        ' A backup at revision 4 is refused with the same message as at start, and the current
        ' data keeps revision 3.
        Execute("UPDATE TM_バージョン SET リビジョン = 4")
        File.Copy(DataFile, backup, True)
        読込(backup)
        Assert.That(Messages, [Is].EqualTo({"ソフトのバージョンより新しいデータファイルは読込出来ません"}))
        Assert.That(CInt(Query("SELECT リビジョン FROM TM_バージョン")), [Is].EqualTo(3))

        ' The data file in use, as the file dialog gives it here ("/"), is refused.
        読込(DataFile)
        ' Choosing the data file itself is refused; it still exists and keeps its registration.
        Assert.That(Messages, [Is].EqualTo({"現在使用しているデータファイルです"}))
        Assert.That(File.Exists(DataFile) AndAlso CInt(Query("SELECT レジスト FROM TM_レジスト")) = -1, [Is].True)
    End Sub

    <Test>
    Public Sub データファイルがなければ選ばせる()
        ' With the data file deleted, the run asks for one. Given chosen.mdb, it reaches the menu
        ' and the data file exists again.
        File.Copy(DataFile, Path.Combine(Bin, "chosen.mdb"), True)
        File.Delete(DataFile)
        Dim run = Child(Path.Combine(Bin, "chosen.mdb"))
        Assert.That(run, Does.Contain("MSG データファイルが見つかりません 読込むデータファイルを指定して下さい"))
        Assert.That(run, Does.Contain("MENU"))
        Assert.That(File.Exists(DataFile), [Is].True)
    End Sub

    <Test>
    Public Sub バージョンは版を示す()
        Dim shown As String = Nothing
        ' The label is read while the form is shown, and then the form is closed.
        WhenShown(Of frmバージョン)(Sub(f)
                                        shown = f.lblバージョン.Text
                                        f.Close()
                                    End Sub)
        Click(Start().btnバージョン)
        Assert.That(shown, Does.Contain("1.7.3"))
    End Sub

    <Test>
    Public Sub ヘルプはkurara_chmの目次と画面の項目を開く()
        Dim menu = Start()
        Click(menu.btnヘルプ)
        ' The help file is decoded as UTF-8 only to search it for ASCII names: its start page and
        ' its table of contents.
        Dim chm = File.ReadAllBytes(Path.Combine(Bin, "kurara.chm"))
        Dim text = System.Text.Encoding.UTF8.GetString(chm)
        Assert.That(text, Does.Contain("index.htm").And.Contain("kurara.hhc"))

        ' F1 on a screen: its HelpProvider names kurara.chm and a topic the file holds.
        Click(menu.btnネジ穴)
        Dim screen = Opened(Of frmネジ穴)()
        ' HelpProvider hooks the form's HelpRequested event, which Control keeps under a private
        ' static key in Component's private Events list. The provider is found as the Target of
        ' one of those handlers.
        Dim key = GetType(Control).GetField("HelpRequestedEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim events = CType(GetType(ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen), ComponentModel.EventHandlerList)
        Dim help = events(key).GetInvocationList().Select(Function(d) d.Target).OfType(Of HelpProvider)().First()
        ' Backslashes are turned into slashes, and either the combined path or Bin & "/kurara.chm"
        ' is accepted.
        Assert.That(help.HelpNamespace.Replace("\", "/"), [Is].EqualTo(Path.Combine(Bin, "kurara.chm")).Or.EqualTo(Bin & "/kurara.chm"))
        ' A keyword k must name a page hk.htm that the help file contains.
        Assert.That(text, Does.Contain("h" & help.GetHelpKeyword(screen) & ".htm"))
    End Sub
End Class
