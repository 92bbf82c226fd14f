Imports 作図ツール

''' <summary>Issue 2 and 3: the program's start, the trial, the version check and the upgrade.</summary>
<TestFixture>
Public Class StartTests

    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    <Test>
    Public Sub メインメニューがボタンを表示する()
        Dim menu = Start()
        Assert.That(menu, [Is].Not.Null)
        Assert.That(menu.Visible, [Is].True)
        Assert.That(menu.btn終了.Visible And menu.btnネジ穴.Visible And menu.btnバージョン.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub 初回起動は試用開始日を記録し図面作成とバックアップ読込を閉じる()
        Dim menu = Start()
        Assert.That(CDate(Query("SELECT 日時 FROM TM_日時")), [Is].EqualTo(Today))
        Assert.That(Messages, [Is].Empty)
        Assert.That(menu.btn図面作成.Enabled Or menu.btnバックアップ読込.Enabled, [Is].False)
        Assert.That(menu.btn部品.Enabled And menu.btnレジストキー入力.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub 二回目の起動は試用期間を告げ三十日を過ぎると画面を閉じる()
        Execute("INSERT INTO TM_日時 (日時) VALUES ('" & Today.AddDays(-30).ToString("yyyy-MM-dd HH:mm:ss") & "')")
        Dim menu = Start()
        Assert.That(Messages, [Is].EqualTo({"試用期間は " & Today.AddDays(-30) & " から30日です"}))
        Assert.That(menu.btn部品.Enabled, [Is].True)

        Fresh()
        Execute("INSERT INTO TM_日時 (日時) VALUES ('" & Today.AddDays(-31).ToString("yyyy-MM-dd HH:mm:ss") & "')")
        menu = Start()
        Assert.That(Messages.Last(), [Is].EqualTo("30日を過ぎているので使用出来ません"))
        Assert.That(menu.btn部品.Enabled Or menu.btnオプション.Enabled Or menu.btn図面作成.Enabled, [Is].False)
        Assert.That(menu.btn変換出力.Enabled And menu.btnレジストキー入力.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub 新しいデータファイルは読込まない()
        Execute("UPDATE TM_バージョン SET リビジョン = 4")
        Dim run = Child()
        Assert.That(run, Does.Contain("ソフトのバージョンより新しいデータファイルは読込出来ません"))
        Assert.That(run, Does.Not.Contain("MENU"))
    End Sub

    <Test>
    Public Sub 一つ前の版のデータファイルは更新される()
        For Each c In {"目標値と保証値", "保証真円度", "保証真円度単位", "保証円筒度", "保証円筒度単位", "保証静止時", "保証静止時単位"}
            Execute("ALTER TABLE TM_精度表 DROP COLUMN " & c)
        Next
        Execute("UPDATE TM_バージョン SET リビジョン = 2")
        Dim menu = Start()
        Assert.That(menu, [Is].Not.Null)
        Assert.That(CInt(Query("SELECT リビジョン FROM TM_バージョン")), [Is].EqualTo(3))
        Assert.That(CInt(Query("SELECT COUNT(*) FROM pragma_table_info('TM_精度表') WHERE name = '保証静止時単位'")), [Is].EqualTo(1))
        Assert.That(File.Exists(Path.Combine(Bin, "kurarabk.mdb")), [Is].True)
    End Sub
End Class
