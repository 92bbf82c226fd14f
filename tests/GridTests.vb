Imports 作図ツール
Imports C1.Win.C1TrueDBGrid

''' <summary>The grid screens show their rows from the data file and save the user's edits.</summary>
<TestFixture>
Public Class GridTests

    ''' <summary>
    ''' Every test starts from the state Fresh() gives, so the 図形番号 = 1 the queries read is the
    ''' first figure the test makes.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    ' The DataGridView the grid hosts: what the user sees and types into.
    Private Shared Function 表(g As Control) As DataGridView
        ' First() throws InvalidOperationException if the grid hosts no DataGridView, so each
        ' helper below needs a grid that has one.
        Return g.Controls.OfType(Of DataGridView)().First()
    End Function

    ' Moves the grid's cell pointer, as a click on the cell does.
    Private Shared Sub 選択(g As C1TrueDBGrid, row As Integer, Optional col As Integer = -1)
        ' A col below zero keeps the current column, which then needs a current cell, or
        ' d.CurrentCell is Nothing and the lookup throws. The grid is focused first, and Pump(30)
        ' follows so the move is handled before the caller reads the grid.
        Dim d = 表(g)
        d.Focus()
        d.CurrentCell = d.Rows(row).Cells(If(col < 0, d.CurrentCell.ColumnIndex, col))
        Pump(30)
    End Sub

    ' What the grid shows in its visible columns, row by row ("|" between cells).
    Private Shared Function 見える(g As C1TrueDBGrid) As String()
        ' The wait lets pending edits and refreshes reach the rows before they are read.
        Pump(100)
        Dim d = 表(g)
        ' Hidden columns are skipped. Convert.ToString turns Nothing and DBNull into "", so a
        ' blank row of 11 visible cells comes out as ten "|" alone.
        Return d.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|",
            r.Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.OwningColumn.Visible).Select(Function(c) Convert.ToString(c.Value)))).ToArray()
    End Function

    ' Whether the grid's own rendering shows text in the cell: dark pixels inside its borders.
    Private Shared Function 字がある(g As C1TrueDBGrid, row As Integer, col As Integer) As Boolean
        Dim d = 表(g)
        ' cutOverflow False gives the cell's full rectangle. A cell scrolled out of view gives an
        ' empty one, and Enumerable.Range then throws on the negative count, so the cell must be
        ' on screen.
        Dim r = d.GetCellDisplayRectangle(col, row, False)
        Using b As New Drawing.Bitmap(d.Width, d.Height)
            d.DrawToBitmap(b, New Drawing.Rectangle(0, 0, d.Width, d.Height))
            ' The one-pixel inset keeps the gridlines out of the test. Any pixel with brightness
            ' under 0.3 counts as text, e.g. a 17-high row is scanned over 15 pixel rows.
            Return Enumerable.Range(r.Left + 1, r.Width - 2).Any(Function(x) Enumerable.Range(r.Top + 1, r.Height - 2).Any(Function(y) b.GetPixel(x, y).GetBrightness() < 0.3))
        End Using
    End Function

    ' Raises a protected On... method of a control (a click the test cannot make with the mouse).
    Private Shared Sub 起こす(c As Object, name As String, e As EventArgs)
        ' GetMethod matches the parameter type exactly, so e must be the very EventArgs subclass
        ' the On... method takes, e.g. DataGridViewCellMouseEventArgs for OnCellMouseClick. A
        ' mismatch leaves Nothing, and Invoke then throws NullReferenceException.
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Pump(50)
    End Sub

    ' A new figure of the kind through the new-figure screen, opened from the drawing list.
    Private Function 新規(Of T As Form)(kind As Func(Of frm新規図形選択, Button)) As T
        ' Unlike FigureTests' helper, this one opens the new-figure screen through the drawing
        ' list's own 新規 button.
        Click(図面作成().btn新規)
        Click(kind(Opened(Of frm新規図形選択)()))
        Click(Opened(Of frm図面作成)().btn入力)
        Return Opened(Of T)()
    End Function

    ''' <summary>
    ''' Shorthand for a new shaft figure; the grid tests start from its empty segment table.
    ''' </summary>
    Private Function 新しい軸() As frm軸
        Return 新規(Of frm軸)(Function(s) s.btn軸)
    End Function

    ''' <summary>
    ''' A typed row is written back to TM_軸径 only when the screen is left with 戻る, so the queries
    ''' come after that click.
    ''' </summary>
    <Test>
    Public Sub 軸径表を行の追加編集角処理移動削除で作り保存して開き直す()
        Dim f = 新しい軸()
        Dim g = f.tdbg軸径
        ' A new row: the first diameter typed is copied to the other side; later edits are not.
        入力(g, 0, 3, "20")
        入力(g, 0, 5, "50")
        入力(g, 1, 4, "30")
        入力(g, 1, 5, "100")
        入力(g, 1, 4, "28")
        ' Row 0's 20 went to both sides. Row 1's first entry, 30 in column 4, was copied to column
        ' 3, and the later 28 changed column 4 alone.
        Assert.That({g(0, 3), g(0, 4), g(1, 3), g(1, 4)}, [Is].EqualTo({20, 20, 30, 28}))
        ' The corner column's dropdown lists the names; the pick stores the number.
        選択(g, 0, 6)
        Dim d = 表(g)
        Dim r = d.GetCellDisplayRectangle(6, 0, False)
        起こす(d, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(6, 0, r.Width - 5, 5, New MouseEventArgs(MouseButtons.Left, 1, r.Right - 5, r.Top + 5, 0)))
        Assert.That(f.tdbd角処理.Visible, [Is].True)
        Dim list = 表(f.tdbd角処理)
        Assert.That(list.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(1).Value)), [Is].EqualTo({"無し", "Ｃ面", "Ｒ面", "逆Ｒ面"}))
        起こす(list, "OnCellClick", New DataGridViewCellEventArgs(1, 2))
        Assert.That(g(0, 6), [Is].EqualTo(2))
        入力(g, 0, 7, "1.5")
        ' The unbound columns show the dimension and finish texts built from the hidden columns.
        Dim rows = 見える(g)
        ' The last three visible cells are built from the row, e.g. φ20 from the tip diameter.
        Assert.That(rows(0), [Is].EqualTo("1|20|20|50|2|1.5|0|0|φ20|50|無し"))
        Assert.That(rows(1), Does.StartWith("2|30|28|100|"))
        ' A number cell is drawn, though the row (17) is lower than a line of the font.
        Assert.That(字がある(g, 1, 3), [Is].True)
        ' A third row, then up and down moves and the delete of the second row.
        入力(g, 2, 3, "40")
        選択(g, 2, 3)
        ' Row 2 (φ40) goes up to index 1 and takes 番号 2; the φ30 row below it is renumbered.
        Click(f.btn上移動)
        Assert.That(g.Row, [Is].EqualTo(1))
        Assert.That({g(1, 2), g(1, 3), g(2, 3)}, [Is].EqualTo({2, 40, 30}))
        Click(f.btn下移動)
        Assert.That({g(1, 3), g(2, 3)}, [Is].EqualTo({30, 40}))
        選択(g, 1)
        ' After the move down, row 1 holds φ30 again, so the delete leaves φ20 and φ40. φ40 is
        ' renumbered 2 and keeps length 0, as only its diameter was typed.
        Click(f.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("2番軸を削除しますか？"))
        Assert.That(g.RowCount, [Is].EqualTo(2))
        Click(f.btn戻る)
        Assert.That(Query("SELECT group_concat(番号 || ':' || 先端側径 || ':' || 根元側径 || ':' || 長さ || ':' || 先端角処理 || ':' || 先端角の大きさ, ' ') FROM TM_軸径 WHERE 図形番号 = 1"),
                    [Is].EqualTo("1:20:20:50:2:1.5 2:40:40:0:0:0"))
        Click(Opened(Of frm図面作成)().btn入力)
        f = Opened(Of frm軸)()
        ' The reopened table ends with the blank add-new line, ten separators for its eleven empty
        ' cells.
        Assert.That(見える(f.tdbg軸径), [Is].EqualTo({"1|20|20|50|2|1.5|0|0|φ20|50|無し", "2|40|40|0|0|0|0|0|φ40|0|無し", New String("|"c, 10)}))
        ' Only the delete's confirmation was raised; saving and reopening raised no message.
        Assert.That(Messages.Count, [Is].EqualTo(1))
        ' Up to the limit of 30 rows: then the blank add-new line goes and copy and insert are off.
        g = f.tdbg軸径
        ' Typing a length on the blank line adds a segment, so rows 2 to 29 make 30 in all.
        For i = 2 To 29
            入力(g, i, 5, "10")
        Next
        Assert.That(g.RowCount, [Is].EqualTo(30))
        Assert.That(見える(g).Length, [Is].EqualTo(30))
        Assert.That(f.btnコピー.Enabled Or f.btn挿入.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub 軸径表の誤りは前の値か範囲の端になりその行は残る()
        Dim f = 新しい軸()
        Dim g = f.tdbg軸径
        入力(g, 0, 3, "20")
        入力(g, 0, 3, "abc")
        入力(g, 0, 3, "")
        入力(g, 0, 4, "12345")
        入力(g, 0, 5, "-5")
        ' "abc" and "" fall back to the previous 20, 12345 is cut to the top 9999.999, and -5 is
        ' raised to 0.001. The F suffix matches Single cells.
        Assert.That({g(0, 3), g(0, 4), g(0, 5)}, [Is].EqualTo({20, 9999.999F, 0.001F}))
        選択(g, 0, 3)
        ' Row 0 has nothing above it, so the move is refused with a message.
        Click(f.btn上移動)
        Assert.That(Messages.Last(), [Is].EqualTo("これ以上は移動できません"))
        ' The blank line started as a new row is not yet a segment: it cannot be deleted.
        Dim d = 表(g)
        d.CurrentCell = d.Rows(1).Cells(3)
        ' BeginEdit on the add-new line starts a row the grid has not committed; CancelEdit
        ' afterwards drops it, so one segment alone is saved.
        d.BeginEdit(True)
        Pump(30)
        Click(f.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("未入力軸径は削除できません"))
        d.CancelEdit()
        Click(f.btn戻る)
        Assert.That(Query("SELECT group_concat(番号 || ':' || 先端側径 || ':' || 根元側径 || ':' || 長さ, ' ') FROM TM_軸径 WHERE 図形番号 = 1"),
                    [Is].EqualTo("1:20:9999.999:0.001"))
    End Sub

    ' The option screen's list of parts (枠部品) and, from it, a part's remarks.
    <Test>
    Public Sub 枠部品と備考の一覧を追加編集移動削除して保存する()
        Click(図形オプション().btn部品)
        Dim p = Opened(Of frm枠部品入力)()
        Dim g = p.tdbg枠部品
        ' The second column counts each part's remarks, read from TM_枠部品備考 so the test follows the
        ' data file.
        Assert.That(見える(g).Take(3), [Is].EqualTo({"ゴム巻|17", "パイプ|" & Query("SELECT COUNT(*) FROM TM_枠部品備考 WHERE 枠部品番号 = 2").ToString(), "外筒|" & Query("SELECT COUNT(*) FROM TM_枠部品備考 WHERE 枠部品番号 = 3").ToString()}))
        ' Index 35 is the blank line after the 35 parts, so typing there adds part 36.
        Assert.That(g.RowCount, [Is].EqualTo(35))
        入力(g, 35, 2, "ローラー")
        入力(g, 1, 2, "パイプ（ステンレス鋼管）引抜き材ＳＴＫＭ１３Ａ")
        選択(g, 1)
        ' Moving パイプ down puts 外筒 first; deleting ゴム巻 then removes its remarks too, as the count
        ' below checks.
        Click(p.btn下移動)
        選択(g, 0)
        Click(p.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("(ゴム巻)を削除しますか？"))
        Click(p.btn戻る)
        Assert.That(Query("SELECT group_concat(番号 || ':' || 品名, ' ') FROM (SELECT * FROM TM_枠部品 ORDER BY 順番 LIMIT 3)"),
                    [Is].EqualTo("3:外筒 2:パイプ（ステンレス鋼管）引抜き材ＳＴＫＭ 4:内筒"))
        ' Part 36 ends at 順番 35, one less than its place before ゴム巻 went.
        Assert.That(Query("SELECT 順番 || 品名 FROM TM_枠部品 WHERE 番号 = 36"), [Is].EqualTo("35ローラー"))
        Assert.That(CInt(Query("SELECT COUNT(*) FROM TM_枠部品備考 WHERE 枠部品番号 = 1")), [Is].EqualTo(0))
        ' The remarks of ローラー: two typed, the first moved down, then deleted.
        Click(Opened(Of frm図形オプション)().btn部品)
        p = Opened(Of frm枠部品入力)()
        選択(p.tdbg枠部品, 34)
        Click(p.btn入力)
        Dim b = Opened(Of frm枠部品備考入力)()
        Assert.That(b.lbl品名_h.Text, [Is].EqualTo("ローラー"))
        入力(b.tdbg備考, 0, 3, "SUS304")
        入力(b.tdbg備考, 1, 3, "STKM13A")
        選択(b.tdbg備考, 0)
        Click(b.btn下移動)
        選択(b.tdbg備考, 1)
        Click(b.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("(SUS304)を削除しますか？"))
        Click(b.btn戻る)
        ' SUS304, moved down to row 1 and deleted, leaves STKM13A renumbered 順番 1.
        Assert.That(Query("SELECT group_concat(順番 || 備考) FROM TM_枠部品備考 WHERE 枠部品番号 = 36"), [Is].EqualTo("1STKM13A"))
        Assert.That(見える(Opened(Of frm枠部品入力)().tdbg枠部品)(34), [Is].EqualTo("ローラー|1"))
    End Sub

    <Test>
    Public Sub 寸法前後文字の四つの表を追加空欄移動削除して保存する()
        Click(図形オプション().btn前後文字)
        Dim f = Opened(Of frm寸法前後文字)()
        ' Each table ends with its blank add-new line.
        Assert.That(見える(f.tdbg径寸法後文字), [Is].EqualTo({"(外筒外径)", "(外筒内径)", "(内筒外径)", "(内筒内径)", ""}))
        Assert.That(見える(f.tdbg径寸法前文字), [Is].EqualTo({"φ", ""}))
        入力(f.tdbg長さ寸法前文字, 0, 2, "R")
        入力(f.tdbg長さ寸法前文字, 1, 2, "M")
        入力(f.tdbg径寸法前文字, 0, 2, "")
        選択(f.tdbg径寸法後文字, 2)
        ' Row 2 goes up to index 1. Row 3 is the last real row, so the move down is refused.
        Click(f.btn径寸法後文字上移動)
        選択(f.tdbg径寸法後文字, 3)
        Click(f.btn径寸法後文字下移動)
        Assert.That(Messages.Last(), [Is].EqualTo("これ以上は移動できません"))
        選択(f.tdbg径寸法後文字, 0)
        ' Deleting row 0 leaves three rows whose 順番 is renumbered 1 to 3.
        Click(f.btn径寸法後文字削除)
        Assert.That(Messages.Last(), [Is].EqualTo("この行を削除しますか？"))
        Click(f.btn戻る)
        Assert.That(Query("SELECT group_concat(順番 || 文字, ' ') FROM (SELECT * FROM TM_径寸法後文字 ORDER BY 順番)"), [Is].EqualTo("1(内筒外径) 2(外筒内径) 3(内筒内径)"))
        Assert.That(Query("SELECT group_concat(順番 || 文字, ' ') FROM (SELECT * FROM TM_長さ寸法前文字 ORDER BY 順番)"), [Is].EqualTo("1R 2M"))
        ' Clearing the only prefix keeps the row and stores NULL, not an empty string.
        Assert.That(Query("SELECT 文字 FROM TM_径寸法前文字"), [Is].EqualTo(DBNull.Value))
        Assert.That(Opened(Of frm図形オプション)(), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub 枠氏名の一覧をコピー移動削除して保存する()
        ' Rows whose 二段氏名使用 is -1 show 氏名1 and 氏名2 joined by "_".
        Execute("INSERT INTO TM_図面枠氏名 (番号, 二段氏名使用, 氏名1, 氏名2, 順番) VALUES (1, 0, '山田', NULL, 1), (2, -1, '佐藤', '一郎', 2), (3, 0, '鈴木', NULL, 3)")
        Click(図形オプション().btn氏名)
        Dim f = Opened(Of frm枠氏名)()
        Assert.That(見える(f.tdbg枠氏名), [Is].EqualTo({"山田", "佐藤_一郎", "鈴木"}))
        選択(f.tdbg枠氏名, 1)
        ' The copy goes to the end of the list with 番号 4.
        Click(f.btnコピー)
        Assert.That(Messages.Last(), [Is].EqualTo("(佐藤_一郎)をコピーしますか？"))
        Assert.That(見える(f.tdbg枠氏名), [Is].EqualTo({"山田", "佐藤_一郎", "鈴木", "佐藤_一郎"}))
        選択(f.tdbg枠氏名, 2)
        ' 鈴木 moves above the 佐藤 rows, and deleting 山田 renumbers 順番 from 1.
        Click(f.btn上移動)
        選択(f.tdbg枠氏名, 0)
        Click(f.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("(山田)を削除しますか？"))
        Click(f.btn戻る)
        Assert.That(Query("SELECT group_concat(番号 || ':' || 順番 || 氏名1, ' ') FROM (SELECT * FROM TM_図面枠氏名 ORDER BY 順番)"), [Is].EqualTo("3:1鈴木 2:2佐藤 4:3佐藤"))
    End Sub

    <Test>
    Public Sub 一括寸法の一覧を新規コピー移動削除して保存する()
        Click(図形オプション().btn一括寸法)
        Dim f = Opened(Of frm一括寸法)()
        Dim g = f.tdbg一括寸法
        ' The cells after the name and size come from TM_一括寸法, so the test follows the data file's
        ' values.
        Assert.That(見える(g)(1), [Is].EqualTo("大|7|" & Query("SELECT 寸法_文字オフセット || '|' || 寸法_矢印サイズ || '|' || 寸法_起点オフセット FROM TM_一括寸法 WHERE 番号 = 2").ToString()))
        Assert.That(見える(g).Select(Function(r) r.Split("|"c)(0)), [Is].EqualTo({"通常", "大", "小"}))
        選択(g, 1)
        Click(f.btnコピー)
        ' The copy of row 1, 大, is appended with 番号 4, and the move puts it above 小.
        Assert.That(Messages.Last(), [Is].EqualTo("2番一括寸法をコピーしますか？"))
        選択(g, 3)
        Click(f.btn上移動)
        選択(g, 0)
        Click(f.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("この行を削除しますか？"))
        Click(f.btn新規)
        Click(Opened(Of frm一括寸法入力)().btn戻る)
        Assert.That(見える(Opened(Of frm一括寸法)().tdbg一括寸法).Select(Function(r) r.Split("|"c)(0)), [Is].EqualTo({"大", "大", "小", "通常"}))
        Assert.That(Query("SELECT group_concat(番号 || ':' || 順番 || 名称, ' ') FROM (SELECT * FROM TM_一括寸法 WHERE 番号 > 0 ORDER BY 順番)"), [Is].EqualTo("2:1大 4:2大 3:3小 1:4通常"))
    End Sub

    <Test>
    Public Sub フランジの穴の一覧をコピー削除して保存する()
        Dim f = 新規(Of frmフランジ)(Function(s) s.btnフランジ)
        ' 種類 0 and 3 show as ネジ穴 and 貫通穴, 向き -1 and 0 as 左 and 右, and 基準サイズ 3 as the thread read
        ' from gstuネジサイズ.
        Execute("INSERT INTO TM_フランジ穴 (通し番号, 図形番号, 番号, 種類, 形状, 基準サイズ, PCD, 穴数, 開始角度, 向き) VALUES (1, 1, 1, 0, 0, 3, 100, 4, 45, -1), (2, 1, 2, 3, 0, 3, 80, 6, 0, 0)")
        Click(f.btn穴入力)
        Dim h = Opened(Of frm付属穴)()
        Dim ネジ = "M" & gstuネジサイズ(3).sngネジ径
        Assert.That(見える(h.tdbg付属穴), [Is].EqualTo({"1|ネジ穴|" & ネジ & "|100|4|45|左", "2|貫通穴|" & ネジ & "|80|6|0|右"}))
        選択(h.tdbg付属穴, 0)
        Click(h.btnコピー)
        Assert.That(Messages.Last(), [Is].EqualTo("1番穴をコピーしますか？"))
        ' The copy is appended, so the pointer moves to the new row, index 2.
        Assert.That(h.tdbg付属穴.Row, [Is].EqualTo(2))
        選択(h.tdbg付属穴, 1)
        Click(h.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("2番穴を削除しますか？"))
        Assert.That(見える(h.tdbg付属穴), [Is].EqualTo({"1|ネジ穴|" & ネジ & "|100|4|45|左", "2|ネジ穴|" & ネジ & "|100|4|45|左"}))
        Click(h.btn戻る)
        ' The copy keeps 通し番号 3 when 番号 is renumbered to 2 after hole 2 goes.
        Assert.That(Query("SELECT group_concat(通し番号 || ':' || 番号 || ':' || 種類 || ':' || PCD, ' ') FROM (SELECT * FROM TM_フランジ穴 ORDER BY 番号)"), [Is].EqualTo("1:1:0:100 3:2:0:100"))
        Assert.That(Opened(Of frmフランジ)(), [Is].Not.Null)
    End Sub

    <Test>
    Public Sub ロールのスナップリング溝の一覧をコピー削除して保存する()
        Dim f = 新規(Of frmロール)(Function(s) s.btnロール)
        ' 基準位置 0 and 1 show as 先端側 and 根元側, and -1 and 0 in the use columns as 使う and 使わない.
        Execute("INSERT INTO TM_ロールスナップ (通し番号, スナップリング使用, ベアリング使用, 図形番号, 基準位置, 基準方向, 番号, 距離, 距離_上数値, 距離_下数値, 距離_公差) VALUES (1, -1, 0, 1, 0, -1, 1, 20, 0, 0, 0), (2, 0, -1, 1, 1, 0, 2, 35, 0, 0, 0)")
        Click(f.btnスナップリング溝入力)
        Dim h = Opened(Of frm付属スナップ溝)()
        Dim rows = 見える(h.tdbgスナップリング溝)
        Assert.That(rows(0), Does.Match("^1\|内径 φ[\d.]+×[\d.]+\|先端側\|20\|使う\|使わない$"))
        Assert.That(rows(1), [Is].EqualTo("2|左開先 無し|根元側|35|使わない|使う"))
        選択(h.tdbgスナップリング溝, 1)
        Click(h.btnコピー)
        Assert.That(Messages.Last(), [Is].EqualTo("2番スナップリング溝をコピーしますか？"))
        選択(h.tdbgスナップリング溝, 0)
        Click(h.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("1番スナップリング溝を削除しますか？"))
        Assert.That(見える(h.tdbgスナップリング溝), [Is].EqualTo({"1|左開先 無し|根元側|35|使わない|使う", "2|左開先 無し|根元側|35|使わない|使う"}))
        Click(h.btn戻る)
        ' Groove 2 and its copy, 通し番号 3, are renumbered 1 and 2 once groove 1 is deleted.
        Assert.That(Query("SELECT group_concat(通し番号 || ':' || 番号 || ':' || 基準位置 || ':' || 距離, ' ') FROM (SELECT * FROM TM_ロールスナップ ORDER BY 番号)"), [Is].EqualTo("2:1:1:35 3:2:1:35"))
    End Sub

    <Test>
    Public Sub 相手先の一覧を読み順に表示しコピー削除して保存する()
        Execute("INSERT INTO TM_図面枠相手先 (番号, 社名, 読み) VALUES (1, '山田製作所', 'やまだ'), (2, '青木工業', 'あおき'), (3, '佐藤鉄工', 'さとう')")
        Click(図形オプション().btn相手先)
        Dim f = Opened(Of frm枠会社)()
        ' Rows are ordered by 読み (あおき, さとう, やまだ), not by 番号.
        Assert.That(見える(f.tdbg枠会社), [Is].EqualTo({"青木工業|あおき", "佐藤鉄工|さとう", "山田製作所|やまだ"}))
        選択(f.tdbg枠会社, 1)
        Click(f.btnコピー)
        ' The copy takes its place by 読み, beside the original, which pushes 山田製作所 to index 3.
        Assert.That(Messages.Last(), [Is].EqualTo("3番相手先をコピーしますか？"))
        選択(f.tdbg枠会社, 3)
        Click(f.btn削除)
        Assert.That(Messages.Last(), [Is].EqualTo("(山田製作所)を削除しますか？"))
        Assert.That(見える(f.tdbg枠会社), [Is].EqualTo({"青木工業|あおき", "佐藤鉄工|さとう", "佐藤鉄工|さとう"}))
        Click(f.btn戻る)
        ' The saved copy has 番号 4.
        Assert.That(Query("SELECT group_concat(番号 || 社名, ' ') FROM (SELECT * FROM TM_図面枠相手先 ORDER BY 番号)"), [Is].EqualTo("2青木工業 3佐藤鉄工 4佐藤鉄工"))
    End Sub

    <Test>
    Public Sub 図形一覧は種類を名前で示し長い図形名を五十文字で保存する()
        Dim f = 新規(Of frmフランジ)(Function(s) s.btnフランジ)
        Click(f.btn戻る)
        Click(Opened(Of frm図面作成)().btn新規)
        Click(Opened(Of frm新規図形選択)().btn注記)
        Dim l = Opened(Of frm図面作成)()
        ' 45 + 7 characters make a 52-character name, two over the limit.
        Dim 名前 = New String("あ"c, 45) & "いうえおかきく"
        入力(l.tdbg図形, 0, 1, 名前)
        ' The grid itself cuts the name to 50. The 注記 figure, given no name, shows an empty cell
        ' beside its kind.
        Assert.That(見える(l.tdbg図形), [Is].EqualTo({"1|" & 名前.Substring(0, 50) & "|フランジ", "2||注記"}))
        Click(l.btn戻る)
        Assert.That(Query("SELECT 図形名 FROM TM_図形 WHERE 図形番号 = 1"), [Is].EqualTo(名前.Substring(0, 50)))
        ' The list, opened again, reads the same 50 characters back.
        Assert.That(見える(図面作成().tdbg図形)(0), [Is].EqualTo("1|" & 名前.Substring(0, 50) & "|フランジ"))
    End Sub
End Class
