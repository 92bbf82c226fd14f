Imports 作図ツール
Imports C1.Win.C1TrueDBGrid

''' <summary>The drawing list, notes, accuracy tables, the drawing frame and its masters.</summary>
<TestFixture>
Public Class DrawingListTests

    ''' <summary>
    ''' Runs before each test, so the figure numbers and row counts the tests expect (such as figure
    ''' number 1 for the first new figure) start from the state Fresh prepares.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    ' 新規 → the kind's button; the list opens again on the new figure.
    Private Function 新規(f As frm図面作成, kind As Func(Of frm新規図形選択, Button)) As frm図面作成
        ' Clicks New on the list, then the chosen kind's button on the selector. The list that
        ' opens afterwards may be a different instance from f, so callers assign the result back
        ' to f.
        Click(f.btn新規)
        Click(kind(Opened(Of frm新規図形選択)()))
        Return Opened(Of frm図面作成)()
    End Function

    ' Types text into a cell as the user does (the grid's own edit events run).
    Private Sub 表に入力(g As C1TrueDBGrid, row As Integer, col As Integer, text As String)
        入力(g, row, col, text)
        ' UpdateData commits the edited cell to the grid's data source, and Pump(100) lets the
        ' queued grid events run, so the value reaches the row before the test acts on it.
        g.UpdateData()
        Pump(100)
    End Sub

    ' The columns a test row leaves empty hold 0 (or an empty text), as the program's own rows do.
    Private Sub 埋める(table As String)
        For Each c In CStr(Query("SELECT group_concat(name || ':' || type) FROM pragma_table_info('" & table & "')")).Split(","c)
            Dim nt = c.Split(":"c)
            ' Only NULL cells are touched, so values the test inserted stay as they are. A column
            ' whose type starts with TEXT gets '' and every other column gets 0.
            Execute("UPDATE " & table & " SET " & nt(0) & " = " & If(nt(1).StartsWith("TEXT"), "''", "0") & " WHERE " & nt(0) & " IS NULL")
        Next
    End Sub

    ' A new figure of the kind, opened in its editor from the list.
    Private Function 編集(Of T As Form)(kind As Func(Of frm新規図形選択, Button)) As T
        ' A fresh list holds only the new figure, so pressing Input there opens the editor of type
        ' T for that figure.
        Click(新規(図面作成(), kind).btn入力)
        Return Opened(Of T)()
    End Function

    <Test>
    Public Sub 図形を種類ごとに新規作成する()
        Dim f = 図面作成()
        ' With an empty list, the buttons that act on a selected figure are all disabled.
        Assert.That(f.btn入力.Enabled Or f.btn削除.Enabled Or f.btnコピー.Enabled, [Is].False)
        Dim kinds = {"軸", "フランジ", "ロール", "注記", "精度表", "図面枠"}
        For Each t In kinds
            ' Controls.Find with True also searches nested containers for the button named "btn"
            ' plus the kind. First throws if no such button exists.
            f = 新規(f, Function(s) CType(s.Controls.Find("btn" & t, True).First(), Button))
        Next
        Assert.That(Opened(Of frm新規図形選択)(), [Is].Null)
        Assert.That(f.tdbg図形.RowCount, [Is].EqualTo(6))
        ' The row index is zero-based, so row 5 is the sixth figure, the one created last.
        Assert.That(f.tdbg図形.Row, [Is].EqualTo(5))
        For n = 1 To 6
            Dim t = kinds(n - 1)
            ' Figures are numbered 1 to 6 in creation order, and each 種類 code equals the kind's
            ' position in kinds (軸 = 1 through 図面枠 = 6). Each kind also gets exactly one row in
            ' its own TM_ table.
            Assert.That(CInt(Query("SELECT 種類 FROM TM_図形 WHERE 図形番号 = " & n)), [Is].EqualTo(n))
            Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_" & t & " WHERE 図形番号 = " & n)), [Is].EqualTo(1), t)
        Next
        ' The roll, figure 3, additionally gets one row in TM_ロール寸法.
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_ロール寸法 WHERE 図形番号 = 3")), [Is].EqualTo(1))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub 図形名を変えて編集画面を開く()
        ' The inner call creates figure 1 (注記) and the outer call creates figure 2 (精度表).
        Dim f = 新規(新規(図面作成(), Function(s) s.btn注記), Function(s) s.btn精度表)
        f.tdbg図形.Row = 0
        表に入力(f.tdbg図形, 0, 1, "送りロール注記")
        ' Pressing Input stores the edited name before the note editor opens.
        Click(f.btn入力)
        Assert.That(Query("SELECT 図形名 FROM TM_図形 WHERE 図形番号 = 1"), [Is].EqualTo("送りロール注記"))
        Dim n = Opened(Of frm注記)()
        Assert.That(n, [Is].Not.Null)
        Click(n.btn戻る)
        f = Opened(Of frm図面作成)()
        f.tdbg図形.Row = 1
        ' OnDoubleClick is protected, so it is invoked through reflection to act as a double-click
        ' on row 1. That row is figure 2, which opens the accuracy-table editor and sets the
        ' global selection to figure 2.
        f.tdbg図形.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(f.tdbg図形, {EventArgs.Empty})
        Pump()
        Assert.That(Opened(Of frm精度表)(), [Is].Not.Null)
        Assert.That(gstu選択データ.lng図形番号, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub 図形を子の行ごとにコピーする()
        Dim f = 新規(図面作成(), Function(s) s.btn図面枠)
        ' The second part has a NULL 備考, which checks that NULL is copied as NULL.
        Execute("INSERT INTO TM_図面枠部品 (通し番号, 図形番号, 番号, 品名, 数量, 備考) VALUES (1, 1, 1, 'シャフト', 2, 'S45C'), (2, 1, 2, 'ゴム', 1, NULL)")
        Click(f.btnコピー)
        ' No Answer is queued here, yet the copy below still takes place after this prompt.
        Assert.That(Messages.Last(), [Is].EqualTo("1番図形をコピーしますか？"))
        Assert.That(CInt(Query("SELECT 種類 FROM TM_図形 WHERE 図形番号 = 2")), [Is].EqualTo(6))
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_図面枠 WHERE 図形番号 = 2")), [Is].EqualTo(1))
        ' The copied child rows take 通し番号 3 and 4, continuing after 1 and 2 while keeping 品名 and
        ' 数量. IFNULL shows the NULL remark as '-', giving "3シャフト2S45C,4ゴム1-".
        Assert.That(Query("SELECT group_concat(通し番号 || 品名 || 数量 || IFNULL(備考, '-'), ',') FROM TM_図面枠部品 WHERE 図形番号 = 2 ORDER BY 番号"),
                    [Is].EqualTo("3シャフト2S45C,4ゴム1-"))
        f = Opened(Of frm図面作成)()
        Assert.That(f.tdbg図形.RowCount, [Is].EqualTo(2))
        ' The copy becomes the selected row, index 1 of two.
        Assert.That(f.tdbg図形.Row, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub 図形を子の行ごとに削除する()
        Dim f = 新規(新規(図面作成(), Function(s) s.btn精度表), Function(s) s.btn注記)
        ' The note (figure 2) now refers to accuracy table 1, so deleting figure 1 must also
        ' update the note.
        Execute("UPDATE TM_注記 SET 精度表番号 = 1 WHERE 図形番号 = 2")
        Execute("INSERT INTO TM_注記その他 (通し番号, 図形番号, 番号, 左寄せ, 行番号使用) VALUES (1, 2, 1, '焼入れ', 1)")
        f.tdbg図形.Row = 0
        ' The first delete is answered No, so figure 1 survives. The second click, with no Answer
        ' queued, goes through, and both prompts show the same text.
        Answer(DialogResult.No)
        Click(f.btn削除)
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_精度表 WHERE 図形番号 = 1")), [Is].EqualTo(1))
        Click(f.btn削除)
        Assert.That(Messages, [Is].EqualTo({"1番図形を削除しますか？", "1番図形を削除しますか？"}))
        ' Deleting the accuracy table resets the referring note's 精度表番号 to 0.
        Assert.That(CInt(Query("SELECT 精度表番号 FROM TM_注記 WHERE 図形番号 = 2")), [Is].EqualTo(0))
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_精度表 WHERE 図形番号 = 1")), [Is].EqualTo(0))
        f.tdbg図形.Row = 0
        Click(f.btn削除)
        ' The sum is zero only if the figure row, the note row and its 注記その他 child rows are all
        ' gone.
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_図形")) + CInt(Query("SELECT COUNT(*) FROM TM_注記その他")) +
                    CInt(Query("SELECT COUNT(*) FROM TM_注記 WHERE 図形番号 = 2")), [Is].EqualTo(0))
        Assert.That(f.btn入力.Enabled Or f.btn削除.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub 注記を定義して作図する()
        Dim n = 編集(Of frm注記)(Function(s) s.btn注記)
        n.chkその他使用.Checked = True
        表に入力(n.tdbg注記その他, 0, 4, "焼入れのこと")
        n.chk総重量使用.Checked = True
        入力(n.txt総重量, "12.5")
        ' Row 1 is the empty row after the single entered line, so deleting it is refused.
        n.tdbg注記その他.Row = 1
        Click(n.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("未入力行は削除できません"))
        Click(n.btn基準点1)
        Click(n.btn作図)
        Assert.That(Query("SELECT 総重量 FROM TM_注記 WHERE 図形番号 = 1"), [Is].EqualTo(12.5))
        Assert.That(Query("SELECT 左寄せ FROM TM_注記その他 WHERE 図形番号 = 1"), [Is].EqualTo("焼入れのこと"))
        ' The CAD log must contain "ID", a line reading exactly "100,88", the note text and the
        ' weight followed by "gf".
        Assert.That(CadLog(), Does.Contain("ID").And.Contain(vbLf & "100,88" & vbLf).And.Contain("焼入れのこと").And.Contain("12.5gf"))
    End Sub

    <Test>
    Public Sub 計算した重量を注記に読込む()
        Dim f = 新規(図面作成(), Function(s) s.btn軸)
        ' This is one shaft segment of diameter 50 at both ends and length 100. 埋める then fills the
        ' other columns so that the weight can be computed.
        Execute("INSERT INTO TM_軸径 (通し番号, 図形番号, 番号, 先端側径, 根元側径, 長さ) VALUES (1, 1, 1, 50, 50, 100)")
        埋める("TM_軸径")
        Click(新規(f, Function(s) s.btn注記).btn入力)
        Click(Opened(Of frm注記)().btn読込)
        Dim r = Opened(Of frm計算読込)()
        Click(r.btn読込)
        ' Loading with no figure chosen in the combo is refused.
        Assert.That(Messages.Last(), [Is].EqualTo("図形が選択されていません"))
        r.cbo読込図形.SelectedIndex = 0
        Click(r.btn読込)
        Assert.That(CDbl(r.lbl総重量_h.Text), [Is].GreaterThan(0))
        r.cbo総重量単位.SelectedIndex = 0
        ' With unit index 0, the label shows gdbl重量 times 1000, within 0.001.
        Assert.That(CDbl(r.lbl総重量_h.Text), [Is].EqualTo(gdbl重量 * 1000).Within(0.001))
        Dim shown = r.lbl総重量_h.Text
        Click(r.btn入力)
        Assert.That(CDbl(Query("SELECT 総重量 FROM TM_注記 WHERE 図形番号 = 2")), [Is].EqualTo(CDbl(shown)).Within(0.01))
        ' Input stores the shown value, the unit index 0 and the same text in the note editor.
        Assert.That(CInt(Query("SELECT 総重量単位 FROM TM_注記 WHERE 図形番号 = 2")), [Is].EqualTo(0))
        Assert.That(Opened(Of frm注記)().txt総重量.Text, [Is].EqualTo(shown))
    End Sub

    <Test>
    Public Sub 精度表を定義して作図する()
        Dim a = 編集(Of frm精度表)(Function(s) s.btn精度表)
        Click(a.btn作図)
        ' Drawing is refused while no item is enabled.
        Assert.That(Messages.Last(), [Is].EqualTo("出力項目がありません"))
        a.chk真円度使用.Checked = True
        入力(a.txt真円度, "0.02")
        Click(a.btn基準点1)
        Click(a.btn作図)
        Assert.That(CSng(Query("SELECT 真円度 FROM TM_精度表 WHERE 図形番号 = 1")), [Is].EqualTo(0.02F))
        Assert.That(CadLog(), Does.Contain("真円度").And.Contain("0.02"))
    End Sub

    <Test>
    Public Sub 図面枠に表題と部品表を作図する()
        Dim w = 編集(Of frm図面枠)(Function(s) s.btn図面枠)
        入力(w.txt図面番号, "A-1234")
        入力(w.txt製品名1, "搬送ロール")
        w.chk部品使用.Checked = True
        表に入力(w.tdbg部品, 0, 3, "シャフト")
        Click(w.btn基準点1)
        Click(w.btn作図)
        Assert.That(Query("SELECT 図面番号 || 製品名1 FROM TM_図面枠 WHERE 図形番号 = 1"), [Is].EqualTo("A-1234搬送ロール"))
        ' 数量 is not entered, yet it is stored as 1.
        Assert.That(Query("SELECT 品名 || 数量 FROM TM_図面枠部品 WHERE 図形番号 = 1"), [Is].EqualTo("シャフト1"))
        Assert.That(CadLog(), Does.Contain("A-1234").And.Contain("搬送ロール").And.Contain("シャフト"))
    End Sub

    <Test>
    Public Sub 枠部品の一覧から部品を追加する()
        ' The first part of the master has no remarks.
        Execute("DELETE FROM TM_枠部品備考 WHERE 枠部品番号 = (SELECT 番号 FROM TM_枠部品 WHERE 順番 = 1)")
        Dim w = 編集(Of frm図面枠)(Function(s) s.btn図面枠)
        w.chk部品使用.Checked = True
        Click(w.btn枠部品)
        Dim p = Opened(Of frm枠部品)()
        Assert.That(p, [Is].Not.Null)
        ' Because of the deletion above, the first part offers no remarks when the picker opens.
        Assert.That(p.cbo備考.Items.Count, [Is].EqualTo(0))
        p.cbo品名.SelectedIndex = 1
        p.cbo備考.SelectedIndex = p.cbo備考.Items.Count - 1
        Dim name = p.cbo品名.Text, remark = p.cbo備考.Text
        Click(p.btn追加)
        Assert.That(Query("SELECT 品名 || '/' || 備考 || '/' || 数量 FROM TM_図面枠部品 WHERE 図形番号 = 1"), [Is].EqualTo(name & "/" & remark & "/1"))
        Assert.That(Opened(Of frm図面枠)().tdbg部品.RowCount, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub 図面枠の検図者を氏名一覧から選ぶ()
        ' The second row sets 二段氏名使用 to -1 (VB True) with a second name line.
        Execute("INSERT INTO TM_図面枠氏名 (番号, 順番, 氏名1, 二段氏名使用, 氏名2) VALUES (1, 1, '山田', 0, NULL), (2, 2, '佐藤', -1, '次郎')")
        Dim w = 編集(Of frm図面枠)(Function(s) s.btn図面枠)
        Click(w.btn検索_作図者)
        Dim k = Opened(Of frm枠氏名)()
        ' When the list is opened from the frame to pick a name, New and Delete are hidden.
        Assert.That(k.btn新規.Visible Or k.btn削除.Visible, [Is].False)
        k.tdbg枠氏名.Row = 1
        Click(k.btn入力)
        ' Row 1 copies 氏名1, the two-line flag and 氏名2 into the drafter fields of TM_図面枠.
        Assert.That(Query("SELECT 作図者 || '/' || 二段作図者使用 || '/' || 作図者2 FROM TM_図面枠 WHERE 図形番号 = 1"), [Is].EqualTo("佐藤/-1/次郎"))
        w = Opened(Of frm図面枠)()
        Assert.That(w.txt作図者.Text & w.txt作図者2.Text, [Is].EqualTo("佐藤次郎"))
    End Sub

    <Test>
    Public Sub 相手先を読みで検索して図面枠に入れる()
        Execute("INSERT INTO TM_図面枠相手先 (番号, 社名, 読み) VALUES (1, '山田製作所', 'ﾔﾏﾀﾞｾｲｻｸｼｮ'), (2, '川田工業', 'ｶﾜﾀﾞｺｳｷﾞｮｳ')")
        Dim w = 編集(Of frm図面枠)(Function(s) s.btn図面枠)
        ' The handler runs once the search form is shown. Pressing Return picks nothing, and the
        ' form ends up closed.
        WhenShown(Of frm枠会社検索)(Sub(c) c.btn戻る.PerformClick())
        Click(w.btn相手先検索)
        Assert.That(Opened(Of frm枠会社検索)(), [Is].Null)
        WhenShown(Of frm枠会社検索)(
            Sub(c)
                入力(c.txt読み, "だ")
                ' Typed hiragana is converted to half-width katakana.
                Assert.That(c.txt読み.Text, [Is].EqualTo("ﾀﾞ"))
                c.cbo読み検索方向.SelectedIndex = 1
                c.txt社名.Text = "川"
                c.btn検索.PerformClick()
                ' Direction index 1 with the reading "ﾀﾞ" and the name "川" narrows the two
                ' companies to one.
                Assert.That(c.tdbg会社.RowCount, [Is].EqualTo(1))
                c.btn入力.PerformClick()
            End Sub)
        Click(w.btn相手先検索)
        Assert.That(w.cbo相手先名.Text, [Is].EqualTo("川田工業"))
        Click(w.btn戻る)
        ' Return on the frame editor saves the chosen partner into TM_図面枠.
        Assert.That(Query("SELECT 相手先 FROM TM_図面枠 WHERE 図形番号 = 1"), [Is].EqualTo("川田工業"))
    End Sub

    <Test>
    Public Sub 図形オプションを保存して読み直す()
        Dim o = 図形オプション()
        入力(o.txt上幅, "abc")
        ' "abc" is rejected, and the box falls back to the value stored in row 番号 0, formatted
        ' with "0.###".
        Dim kept = o.txt上幅.Text
        入力(o.txt上幅, "2.5")
        o.chk検図者使用.Checked = Not o.chk検図者使用.Checked
        Dim used = o.chk検図者使用.Checked
        Click(o.btn戻る)
        Assert.That(kept, [Is].EqualTo(CSng(Query("SELECT 上幅 FROM TM_図形オプション WHERE 番号 = 0")).ToString("0.###")))
        ' The user's values go to row 番号 1 when Return is pressed; reopening from frmオプション reloads
        ' them.
        Assert.That(CSng(Query("SELECT 上幅 FROM TM_図形オプション WHERE 番号 = 1")), [Is].EqualTo(2.5F))
        Click(Opened(Of frmオプション)().btn図形オプション)
        o = Opened(Of frm図形オプション)()
        Assert.That(o.txt上幅.Text, [Is].EqualTo("2.5"))
        Assert.That(o.chk検図者使用.Checked, [Is].EqualTo(used))
    End Sub

    <Test>
    Public Sub 枠氏名を登録して読み直す()
        Click(図形オプション().btn氏名)
        Click(Opened(Of frm枠氏名)().btn新規)
        Dim n = Opened(Of frm枠氏名入力)()
        入力(n.txt氏名1, "山田")
        Click(n.btn戻る)
        ' A new name is saved with 二段氏名使用 0.
        Assert.That(Query("SELECT 氏名1 || 二段氏名使用 FROM TM_図面枠氏名 WHERE 番号 = 1"), [Is].EqualTo("山田0"))
        Dim k = Opened(Of frm枠氏名)()
        Click(k.btn上移動)
        ' With one row, moving up is refused.
        Assert.That(Messages.Last(), [Is].EqualTo("これ以上移動出来ません"))
        Click(k.btn入力)
        n = Opened(Of frm枠氏名入力)()
        n.chk二段氏名使用.Checked = True
        入力(n.txt氏名2, "太郎左衛門之助")
        Click(n.btn戻る)
        ' The seven-character 氏名2 is stored cut to six characters, and the flag becomes -1.
        Assert.That(Query("SELECT 氏名1 || 氏名2 || 二段氏名使用 FROM TM_図面枠氏名 WHERE 番号 = 1"), [Is].EqualTo("山田太郎左衛門之-1"))
        Click(Opened(Of frm枠氏名)().btnコピー)
        Assert.That(Messages.Last(), [Is].EqualTo("(山田_太郎左衛門之)をコピーしますか？"))
        ' The prompt shows 氏名1 and 氏名2 joined by "_", and the copy takes 番号 2.
        Assert.That(Query("SELECT group_concat(番号 || 氏名1 || 氏名2) FROM TM_図面枠氏名"), [Is].EqualTo("1山田太郎左衛門之,2山田太郎左衛門之"))
        Click(Opened(Of frm枠氏名)().btn入力)
        Assert.That(Opened(Of frm枠氏名入力)().txt氏名2.Text, [Is].EqualTo("太郎左衛門之"))
        ' 番号 1 deleted, a new name and then a copy take the free 番号 1 and go after the remaining row.
        Dim 順番 = "SELECT group_concat(番号 || ':' || 順番) FROM (SELECT * FROM TM_図面枠氏名 ORDER BY 番号)"
        Click(Opened(Of frm枠氏名入力)().btn戻る)
        k = Opened(Of frm枠氏名)()
        k.tdbg枠氏名.Row = 0
        Click(k.btn削除)
        Click(Opened(Of frm枠氏名)().btn新規)
        Click(Opened(Of frm枠氏名入力)().btn戻る)
        Assert.That(Query(順番), [Is].EqualTo("1:2,2:1"))
        k = Opened(Of frm枠氏名)()
        ' Row 1 is the name just added. Deleting it and copying row 0 must give the same numbering
        ' as adding a new name did.
        k.tdbg枠氏名.Row = 1
        Click(k.btn削除)
        k.tdbg枠氏名.Row = 0
        Click(k.btnコピー)
        Assert.That(Query(順番), [Is].EqualTo("1:2,2:1"))
    End Sub

    <Test>
    Public Sub 相手先と自社を登録して読み直す()
        For Each kind In {"相手先", "自社"}
            ' From the second pass on, the options form left open by the first pass is reused.
            Dim o = If(Opened(Of frm図形オプション)(), 図形オプション())
            Click(If(kind = "相手先", o.btn相手先, o.btn自社))
            Click(Opened(Of frm枠会社)().btn新規)
            Dim c = Opened(Of frm枠会社入力)()
            入力(c.txt社名, kind & "工業")
            入力(c.txt読み, "かわだ")
            Click(c.btn戻る)
            Assert.That(Opened(Of frm枠会社入力)(), [Is].Null)
            Dim l = Opened(Of frm枠会社)()
            Assert.That(l.tdbg枠会社.RowCount, [Is].EqualTo(1))
            Click(l.btnコピー)
            Assert.That(Messages.Last(), [Is].EqualTo("1番" & kind & "をコピーしますか？"))
            Click(Opened(Of frm枠会社)().btn戻る)
            Assert.That(Opened(Of frm枠会社)(), [Is].Null)
            ' The reading "かわだ" is stored as "ｶﾜﾀﾞ", and the copy takes 番号 2 in the matching
            ' TM_図面枠 table.
            Assert.That(Query("SELECT group_concat(番号 || 社名 || 読み) FROM TM_図面枠" & kind), [Is].EqualTo("1" & kind & "工業ｶﾜﾀﾞ,2" & kind & "工業ｶﾜﾀﾞ"))
        Next
    End Sub

    <Test>
    Public Sub 枠部品と備考を登録して読み直す()
        Click(図形オプション().btn部品)
        Dim p = Opened(Of frm枠部品入力)()
        Dim rows = p.tdbg枠部品.RowCount
        ' Index rows is the grid's empty new-row position, and entering it while empty is refused.
        p.tdbg枠部品.Row = rows
        Click(p.btn入力)
        Assert.That(Messages.Last(), [Is].EqualTo("未入力枠部品は入力出来ません"))
        表に入力(p.tdbg枠部品, rows, 2, "テスト部品")
        p.tdbg枠部品.Row = rows
        Click(p.btn入力)
        Dim b = Opened(Of frm枠部品備考入力)()
        表に入力(b.tdbg備考, 0, 3, "6204ZZ")
        Click(b.btn戻る)
        Assert.That(Query("SELECT 品名 || '/' || 備考 FROM TM_枠部品 JOIN TM_枠部品備考 ON 枠部品番号 = 番号 WHERE 品名 = 'テスト部品'"), [Is].EqualTo("テスト部品/6204ZZ"))
        ' The global name and remark arrays gain the new part at index rows, with its first remark
        ' at column 0.
        Assert.That(gstr枠部品名(rows), [Is].EqualTo("テスト部品"))
        Assert.That(gstr枠部品備考(rows, 0), [Is].EqualTo("6204ZZ"))
        Assert.That(Opened(Of frm枠部品入力)().tdbg枠部品.RowCount, [Is].EqualTo(rows + 1))
    End Sub
End Class
