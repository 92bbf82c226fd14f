Imports 作図ツール
Imports C1.Win.C1TrueDBGrid
Imports System.Text.RegularExpressions

''' <summary>Shafts, flanges and rolls are defined, saved, computed and drawn.</summary>
<TestFixture>
Public Class FigureTests

    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    ' A new figure through the program's own new-figure screen, opened from the drawing list (入力).
    Private Function 新規(Of T As Form)(kind As Func(Of frm新規図形選択, Button)) As T
        If Opened(Of frmメインメニュー)() Is Nothing Then Start()
        Dim s As New frm新規図形選択
        s.Show()
        Pump()
        Click(kind(s))
        Click(Opened(Of frm図面作成)().btn入力)
        Return Opened(Of T)()
    End Function

    ' Types into a text box and leaves it, as the user does.
    Private Sub 打つ(t As TextBox, text As String)
        t.Focus()
        t.Text = text
        t.FindForm().SelectNextControl(t, True, True, True, True)
        Pump(30)
    End Sub

    ' Two segments typed in frm軸's table: φ20×50 with a C1 tip corner, then φ30×100.
    Private Function 軸() As frm軸
        Dim f = 新規(Of frm軸)(Function(s) s.btn軸)
        入力(f.tdbg軸径, 0, 3, "20")
        入力(f.tdbg軸径, 0, 5, "50")
        入力(f.tdbg軸径, 0, 6, "1")
        入力(f.tdbg軸径, 0, 7, "1")
        入力(f.tdbg軸径, 1, 3, "30")
        入力(f.tdbg軸径, 1, 5, "100")
        Return f
    End Function

    <Test>
    Public Sub 軸を径表から定義し各作図種類で描く()
        Dim f = 軸()
        f.chk先端穴使用.Checked = True
        打つ(f.txt先端穴径, "8")
        打つ(f.txt先端穴長さ, "20")
        f.chk中繰り使用.Checked = True
        打つ(f.txt中繰り径, "12")
        打つ(f.txt中繰り長さ, "30")
        f.chkドリル先端.Checked = True
        f.chk寸法使用.Checked = True
        f.chk基準線使用.Checked = True
        Click(f.btn基準点1)
        Dim logs As New List(Of String)
        For k = 0 To 6
            File.WriteAllText(LogFile, "")
            f.cbo作図種類.SelectedIndex = k
            Click(f.btn作図)
            logs.Add(CadLog().Replace(vbCrLf, vbLf))
        Next
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT group_concat(番号 || ':' || 先端側径 || ':' || 根元側径 || ':' || 長さ || ':' || 先端角処理, ' ') FROM TM_軸径 WHERE 図形番号 = 1"),
                    [Is].EqualTo("1:20:20:50:1 2:30:30:100:0"))
        Assert.That(Query("SELECT 先端穴径 || ' ' || 先端穴長さ || ' ' || 中繰り径 || ' ' || ドリル先端 || ' ' || 作図種類 FROM TM_軸 WHERE 図形番号 = 1"),
                    [Is].EqualTo("8 20 12 -1 6"))
        ' 正面: the φ8 tip hole in the φ20 tip; 裏面: the φ12 bore; 側面: the φ30 segment, the bore's drill
        ' point, the C1 leader and the φ20 dimension. The views stand side by side.
        Dim 正面 = "_CIRCLE\n(\d+),100\n\1,104"
        Dim 裏面 = "_CIRCLE\n(\d+),100\n\1,106"
        Dim 側面 = {"_LINE\n(\d+),115\n(\d+),115", "_LINE\n[\d.]+,100\n\d+,106", "-MTEXT[^_]*\nC1\n", "_DIMPOST\nφ<>\n_DIMLINEAR\n\d+,90\n\d+,110"}
        Dim 描いた = Function(log As String) String.Concat(If(Regex.IsMatch(log, 正面), "正", ""), If(側面.All(Function(x) Regex.IsMatch(log, x)), "側", ""), If(Regex.IsMatch(log, 裏面), "裏", ""))
        Assert.That(logs.Select(描いた), [Is].EqualTo({"正", "側", "裏", "正側", "側裏", "正裏", "正側裏"}))
        Assert.That(logs(0) & logs(2) & logs(5), Does.Not.Contain("_DIMLINEAR"))
    End Sub

    <Test>
    Public Sub 径が左右とも0の軸は描かない()
        Dim f = 軸()
        入力(f.tdbg軸径, 2, 5, "10")
        Click(f.btn基準点1)
        File.WriteAllText(LogFile, "")
        Click(f.btn作図)
        Assert.That(Messages, [Is].EqualTo({"3番軸の径が左右とも0になっています"}))
        Assert.That(CadLog(), [Is].Empty)
    End Sub

    <Test>
    Public Sub 軸の重量と慣性モーメントを計算する()
        Dim f = 新規(Of frm軸)(Function(s) s.btn軸)
        入力(f.tdbg軸径, 0, 3, "100")
        入力(f.tdbg軸径, 0, 5, "100")
        Click(f.btn計算)
        Dim c = Opened(Of frm計算)()
        ' φ100×100 of 7.85: m = π·5²·10·7.85/1000 kg, J = m·r²/2.
        Dim m = Math.PI * 25 * 10 * 7.85 / 1000
        Assert.That(CDbl(c.lbl重量1_h.Text), [Is].EqualTo(m).Within(0.001))
        Assert.That(CDbl(c.lbl慣性モーメントJ1_h.Text), [Is].EqualTo(m * 25 / 2).Within(0.01))
        Assert.That(CDbl(c.lbl慣性モーメントG1_h.Text), [Is].EqualTo(m * 25 * 2).Within(0.05))
        Click(c.btn戻る)
        Assert.That(Opened(Of frm軸)(), [Is].Not.Null)
    End Sub

    ' A flange φ100/φ40×30 (with a φ150×10 collar when asked).
    Private Function フランジ(Optional 鍔 As Boolean = True) As frmフランジ
        Dim f = 新規(Of frmフランジ)(Function(s) s.btnフランジ)
        打つ(f.txt外径, "100")
        打つ(f.txt内径, "40")
        打つ(f.txt全長, "30")
        If 鍔 Then
            f.chk鍔使用.Checked = True
            打つ(f.txt鍔径, "150")
            打つ(f.txt鍔長さ, "10")
        End If
        Return f
    End Function

    <Test>
    Public Sub フランジを穴とスナップリング溝付きで描く()
        Dim f = フランジ()
        Click(f.btn穴入力)
        Click(Opened(Of frm付属穴)().btn新規)
        Click(Opened(Of frm付属穴入力)().btn戻る)
        Click(Opened(Of frm付属穴)().btn戻る)
        Click(Opened(Of frmフランジ)().btnスナップリング溝入力)
        Click(Opened(Of frm付属スナップ溝)().btn新規)
        Click(Opened(Of frm付属スナップ溝入力)().btn戻る)
        Click(Opened(Of frm付属スナップ溝)().btn戻る)
        f = Opened(Of frmフランジ)()
        Click(f.btn基準点1)
        f.cbo作図種類.SelectedIndex = 6
        Click(f.btn作図)
        Dim log = CadLog().Replace(vbCrLf, vbLf)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT 外径 || ' ' || 内径 || ' ' || 全長 || ' ' || 鍔径 || ' ' || 鍔長さ FROM TM_フランジ WHERE 図形番号 = 1"), [Is].EqualTo("100 40 30 150 10"))
        Assert.That(Query("SELECT PCD || ' ' || 穴数 FROM TM_フランジ穴 WHERE 図形番号 = 1"), [Is].EqualTo("50 4"))
        ' 正面: the collar and bore round the picked point, four M2 tapped holes on PCD 50 with their note.
        Assert.That(log, Does.Contain("_CIRCLE\n175,100\n175,175\n_CIRCLE\n175,100\n175,120\n_CIRCLE\n200,100\n200,101\n".Replace("\n", vbLf)))
        Assert.That(log, Does.Contain("4-M2タップ"))
        ' 側面: the groove in the φ40 bore (φ42.5, 1.9 wide) 22 from the face, and the side dimensions.
        Assert.That(log, Does.Contain("_LINE\n369.24,121.25\n369.24,78.75\n\n_LINE\n371.14,121.25\n371.14,78.75".Replace("\n", vbLf)))
        Assert.That(log, Does.Contain("_DIMLINEAR\n391.24,120\n369.24,120\nH".Replace("\n", vbLf)))
        Assert.That(log, Does.Contain("_DIMLINEAR\n361.24,25\n361.24,175\nV".Replace("\n", vbLf)))
        ' 裏面: collar, body and bore.
        Assert.That(log, Does.Contain("_CIRCLE\n517.24,100\n517.24,150".Replace("\n", vbLf)))
        ' Six holes, made with the list's コピー, PCD 51 to 56: the front view dimensions the sixth too.
        Fresh()
        f = フランジ()
        Click(f.btn穴入力)
        Click(Opened(Of frm付属穴)().btn新規)
        Click(Opened(Of frm付属穴入力)().btn戻る)
        For n = 2 To 6
            Click(Opened(Of frm付属穴)().btnコピー)
        Next
        Click(Opened(Of frm付属穴)().btn戻る)
        Execute("UPDATE TM_フランジ穴 SET PCD = 50 + 番号")
        f = Opened(Of frmフランジ)()
        Click(f.btn基準点1)
        f.cbo作図種類.SelectedIndex = 0
        Click(f.btn作図)
        Assert.That(CadLog().Replace(vbCrLf, vbLf), Does.Contain("_DIMLINEAR\n192.05,72\n192.05,128\nV\n379.05,100\n".Replace("\n", vbLf)))
        ' The side view alone dimensions the PCD 50 of the hole facing the front.
        Fresh()
        f = フランジ()
        Click(f.btn穴入力)
        Click(Opened(Of frm付属穴)().btn新規)
        Click(Opened(Of frm付属穴入力)().btn戻る)
        Click(Opened(Of frm付属穴)().btn戻る)
        f = Opened(Of frmフランジ)()
        Click(f.btn基準点1)
        f.cbo作図種類.SelectedIndex = 1
        Click(f.btn作図)
        Assert.That(CadLog().Replace(vbCrLf, vbLf), Does.Contain("_DIMLINEAR\n163.05,75\n163.05,125\nV\n105.55,100\n".Replace("\n", vbLf)))
    End Sub

    <Test>
    Public Sub 内径が外径以上のフランジは描かない()
        Dim f = フランジ(False)
        打つ(f.txt内径, "100")
        Click(f.btn基準点1)
        File.WriteAllText(LogFile, "")
        Click(f.btn作図)
        Assert.That(Messages, [Is].EqualTo({"内径を外径より小さくして下さい"}))
        Assert.That(CadLog(), [Is].Empty)
    End Sub

    <Test>
    Public Sub フランジの重量と慣性モーメントを計算する()
        Dim f = フランジ(False)
        Click(f.btn計算)
        Dim c = Opened(Of frm計算)()
        ' φ100/φ40×30 of 7.85: m = π·(5²−2²)·3·7.85/1000 kg, J = m·(R²+r²)/2.
        Dim m = Math.PI * 21 * 3 * 7.85 / 1000
        Assert.That(CDbl(c.lbl重量1_h.Text), [Is].EqualTo(m).Within(0.001))
        Assert.That(CDbl(c.lbl慣性モーメントJ1_h.Text), [Is].EqualTo(m * 29 / 2).Within(0.01))
        Click(c.btn戻る)
        Assert.That(Opened(Of frmフランジ)(), [Is].Not.Null)
        ' C2 on the right outer and left inner corners: two 0.02 cm² triangles come off, turned at
        ' 5 − 0.2/3 and 2 + 0.2/3 cm, and about their mass · r² off J.
        Click(Opened(Of frmフランジ)().btn角処理入力)
        Dim k = Opened(Of frmフランジ角処理)()
        k.cbo右外角処理.SelectedIndex = 1
        打つ(k.txt右外角の大きさ, "2")
        k.cbo左内角処理.SelectedIndex = 1
        打つ(k.txt左内角の大きさ, "2")
        Click(k.btn戻る)
        Click(Opened(Of frmフランジ)().btn計算)
        c = Opened(Of frm計算)()
        Dim 外 = 2 * Math.PI * (5 - 0.2 / 3) * 0.02 * 7.85 / 1000, 内 = 2 * Math.PI * (2 + 0.2 / 3) * 0.02 * 7.85 / 1000
        Assert.That(CDbl(c.lbl重量1_h.Text), [Is].EqualTo(m - 外 - 内).Within(0.001))
        Assert.That(CDbl(c.lbl慣性モーメントJ1_h.Text), [Is].EqualTo(m * 29 / 2 - 外 * 25 - 内 * 4).Within(0.01))
    End Sub

    ' A roll body φ100×300, pipe (φ80 inside) or solid.
    Private Function ロール(パイプ As Boolean) As frmロール
        Dim r = 新規(Of frmロール)(Function(s) s.btnロール)
        r.rdo本体内部_1.Checked = パイプ
        r.rdo本体内部_2.Checked = Not パイプ
        r.rdo軸形状_1.Checked = True
        打つ(r.txt外径, "100")
        If パイプ Then 打つ(r.txt内径, "80")
        打つ(r.txt長さ, "300")
        Return r
    End Function

    <Test>
    Public Sub ロールをパイプと軸とフランジとゴム巻で描く()
        Click(軸().btn戻る)
        Dim f = 新規(Of frmフランジ)(Function(s) s.btnフランジ)
        打つ(f.txt外径, "80")
        打つ(f.txt内径, "25")
        打つ(f.txt全長, "20")
        f.chk鍔使用.Checked = True
        打つ(f.txt鍔径, "100")
        打つ(f.txt鍔長さ, "5")
        Click(f.btn戻る)
        Dim r = ロール(True)
        r.cbo左フランジ番号.SelectedIndex = 1
        r.cbo右フランジ番号.SelectedIndex = 1
        r.cbo左軸番号.SelectedIndex = 1
        r.cbo右軸番号.SelectedIndex = 1
        r.cboゴム巻.SelectedIndex = 1
        打つ(r.txtゴム巻径, "120")
        打つ(r.txtゴム巻長さ, "280")
        r.chkハッチング.Checked = True
        Click(r.btn基準点1)
        r.cbo作図種類.SelectedIndex = 3
        Click(r.btn作図)
        Dim log = CadLog().Replace(vbCrLf, vbLf)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT 本体内部 || ' ' || 外径 || ' ' || 内径 || ' ' || 長さ || ' ' || 左フランジ番号 || ' ' || 右軸番号 || ' ' || ゴム巻 || ' ' || ゴム巻径 FROM TM_ロール WHERE 図形番号 = 3"),
                    [Is].EqualTo("-1 100 80 300 2 1 1 120"))
        ' 正面: shaft φ20/φ30, body φ100 and rubber φ120 with the rubber hatched between them.
        Assert.That(log, Does.Contain("_CIRCLE\n160,100\n160,160\n-HATCH\nP\nANSI31".Replace("\n", vbLf)))
        ' 側面: the pipe, each flange (collar φ100, body φ80, bore φ25) at its end and the shafts.
        For Each x In {"_LINE\n461.48,140\n761.48,140", "_LINE\n456.48,150\n461.48,150", "_LINE\n456.48,112.5\n476.48,112.5",
                       "_LINE\n746.48,140\n746.48,112.5", "_LINE\n356.48,115\n456.48,115", "_LINE\n866.48,115\n766.48,115",
                       "-HATCH\nP\nANSI31\n1\n0\nW\nN\n471.48,160\n611.48,160",
                       "_DIMLINEAR\n461.48,150\n761.48,150\nH", "_DIMLINEAR\n747.98,60\n747.98,140\nV", "_DIMLINEAR\n713.98,40\n713.98,160\nV"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
    End Sub

    <Test>
    Public Sub 内径が外径以上のロールは描かない()
        Dim r = ロール(True)
        打つ(r.txt内径, "100")
        Click(r.btn基準点1)
        File.WriteAllText(LogFile, "")
        Click(r.btn作図)
        Assert.That(Messages, [Is].EqualTo({"内径を外径より小さくして下さい"}))
        Assert.That(CadLog(), [Is].Empty)
    End Sub

    <Test>
    Public Sub ロールの材質を選び重量と慣性モーメントを計算する()
        Dim r = ロール(False)
        r.cboゴム巻.SelectedIndex = 1
        打つ(r.txtゴム巻径, "120")
        打つ(r.txtゴム巻長さ, "300")
        Click(r.btn計算)
        Dim k = Opened(Of frmロール計算)()
        k.cbo材質.SelectedIndex = 1
        Click(k.btn計算)
        Dim c = Opened(Of frm計算)()
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT 材質番号 || ' ' || 比重 || ' ' || ゴム材質番号 || ' ' || ゴム比重 FROM TM_ロール WHERE 図形番号 = 1"), [Is].EqualTo("1 2.8 7 1.1"))
        ' Solid φ100×300 of 2.8 and φ120/φ100×300 rubber of 1.1, the material a new roll starts with.
        Dim 芯金 = Math.PI * 25 * 30 * 2.8 / 1000, ゴム = Math.PI * 11 * 30 * 1.1 / 1000
        Assert.That(CDbl(c.lbl芯金重量1_h.Text), [Is].EqualTo(芯金).Within(0.001))
        Assert.That(CDbl(c.lblゴム重量1_h.Text), [Is].EqualTo(ゴム).Within(0.001))
        Assert.That(CDbl(c.lbl重量1_h.Text), [Is].EqualTo(芯金 + ゴム).Within(0.001))
        Assert.That(CDbl(c.lbl慣性モーメントJ1_h.Text), [Is].EqualTo(芯金 * 25 / 2 + ゴム * 61 / 2).Within(0.05))
        Click(c.btn戻る)
        Assert.That(Opened(Of frmロール計算)(), [Is].Not.Null)
    End Sub

    ' Adds one attachment to the shaft through its list's 新規, sets it on the input screen, returns to frm軸
    ' and draws the front and side views.
    Private Function 付属(Of L As Form, I As Form)(ボタン As Func(Of frm軸, Button), 設定 As Action(Of I)) As String
        Dim f = 軸()
        Click(ボタン(f))
        Click(CType(Opened(Of L)().Controls.Find("btn新規", True)(0), Button))
        設定(Opened(Of I)())
        Click(CType(Opened(Of I)().Controls.Find("btn戻る", True)(0), Button))
        Click(CType(Opened(Of L)().Controls.Find("btn戻る", True)(0), Button))
        f = Opened(Of frm軸)()
        Click(f.btn基準点1)
        f.cbo作図種類.SelectedIndex = 3
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        Return CadLog().Replace(vbCrLf, vbLf)
    End Function

    <Test>
    Public Sub 軸に穴を付けて描く()
        Dim log = 付属(Of frm付属穴, frm付属穴入力)(Function(f) f.btn穴入力, Sub(h) 打つ(h.txtPCD, "12"))
        Assert.That(Query("SELECT 軸径番号 || ' ' || PCD || ' ' || 穴数 || ' ' || 種類 FROM TM_軸穴 WHERE 図形番号 = 1"), [Is].EqualTo("1 12 4 0"))
        ' 正面: four M2 tapped holes on PCD 12 with their note; 側面: the holes 2.5 deep in the tip.
        For Each x In {"_CIRCLE\n121,100\n121,101", "_CIRCLE\n115,94\n115,95", "4-M2タップ", "_LINE\n220.05,107\n222.55,107"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
        ' A centre hole (CD0.5×3) in the tip: the φ0.5 drill part stops where its 0.5·0.5·0.577 long point begins.
        Fresh()
        log = 付属(Of frm付属穴, frm付属穴入力)(Function(f) f.btn穴入力, Sub(h) h.cbo種類.SelectedIndex = 7)
        Assert.That(log, Does.Contain("_LINE\n249.5594,100.25\n250.0152,100.25\n".Replace("\n", vbLf)))
        ' Holes on the φ30 segment made with the list's 新規 and コピー, their PCDs set after, drawn in one view with dimensions.
        Dim 穴を並べて描く = Function(count As Integer, 根元向き As Boolean, pcd As String, view As Integer)
                              Fresh()
                              Dim g = 軸()
                              Click(g.btn穴入力)
                              Click(Opened(Of frm付属穴)().btn新規)
                              Dim k = Opened(Of frm付属穴入力)()
                              k.cbo軸径番号.SelectedIndex = 1
                              k.rdo向き_1.Checked = 根元向き
                              Click(k.btn戻る)
                              For n = 2 To count
                                  Click(Opened(Of frm付属穴)().btnコピー)
                              Next
                              Click(Opened(Of frm付属穴)().btn戻る)
                              Execute("UPDATE TM_軸穴 SET PCD = " & pcd)
                              g = Opened(Of frm軸)()
                              g.chk寸法使用.Checked = True
                              Click(g.btn基準点1)
                              g.cbo作図種類.SelectedIndex = view
                              Click(g.btn作図)
                              Return CadLog().Replace(vbCrLf, vbLf)
                          End Function
        ' Six holes facing the root (向き True), PCD 21 to 26: the back view dimensions every PCD, the sixth hole's too.
        Assert.That(穴を並べて描く(6, True, "20 + 番号", 2), Does.Contain("_DIMLINEAR\n177.05,87\n177.05,113\nV\n304.05,100\n".Replace("\n", vbLf)))
        ' Five holes facing the tip (向き False), PCD 27 down to 23: the side view alone sorts them by PCD and
        ' dimensions every one, the fifth hole's 23 too.
        Assert.That(穴を並べて描く(5, False, "28 - 番号", 1), Does.Contain("_DIMLINEAR\n172,88.5\n172,111.5\nV\n157,100\n".Replace("\n", vbLf)))
    End Sub

    <Test>
    Public Sub 軸にスナップリング溝とスナップリングと候補のベアリングを付けて描く()
        Dim log = 付属(Of frm付属スナップ溝, frm付属スナップ溝入力)(Function(f) f.btnスナップリング溝入力,
            Sub(s)
                ' A tolerance typed, then another segment and back: the defaults shown are the ones kept.
                打つ(s.txt上数値, "0.3")
                s.cbo軸径番号.SelectedIndex = 1
                s.cbo軸径番号.SelectedIndex = 0
                s.chkスナップリング出力.Checked = True
                s.chkベアリング出力.Checked = True
                Assert.That(s.lbl注意.Text, [Is].EqualTo("距離に適合するベアリングがありません"))
                Click(s.btn候補検索)
                Dim c = Opened(Of frmベアリング候補)()
                Assert.That(c.tdbgベアリング候補.Item(1, 0), [Is].EqualTo("6204"))
                c.tdbgベアリング候補.Row = 1
                Click(c.btn入力)
                s = Opened(Of frm付属スナップ溝入力)()
                ' The distance becomes the bearing's width and the ring's: 14 + 1.2.
                Assert.That(s.txt距離.Text & " " & s.lbl呼び_h.Text & " " & s.lbl外径_h.Text & s.lbl注意.Text, [Is].EqualTo("15.2 6204 47"))
            End Sub)
        Assert.That(Query("SELECT 軸径番号 || ' ' || 距離 || ' ' || スナップリング使用 || ' ' || ベアリング使用 FROM TM_軸スナップ WHERE 図形番号 = 1"), [Is].EqualTo("1 15.2 -1 -1"))
        Assert.That(Query("SELECT 距離_上数値 || ' ' || 距離_下数値 FROM TM_軸スナップ WHERE 図形番号 = 1"), [Is].EqualTo("0.15 0.05"))
        ' The groove 15.2 from segment 1's root (φ20, 1.35 wide), the ring in it and the φ47×14 bearing against the shoulder.
        For Each x In {"_LINE\n211.8,110\n211.8,90", "_LINE\n213.15,110\n213.15,90", "_LINE\n211.8,113.4\n213,113.4", "_LINE\n227,123.5\n213,123.5", "_LINE\n227,123.5\n213,110"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
    End Sub

    <Test>
    Public Sub 軸にキーを付けて描く()
        Dim log = 付属(Of frm軸キー, frm軸キー入力)(Function(f) f.btnキー入力, Sub(k) 打つ(k.txt長さ, "20"))
        Assert.That(Query("SELECT 軸径番号 || ' ' || 長さ || ' ' || 幅 || ' ' || 深さ FROM TM_軸キー WHERE 図形番号 = 1"), [Is].EqualTo("1 20 6 5.5"))
        ' A 6 wide keyway 20 long, 5 from the tip.
        For Each x In {"_LINE\n185,103\n199,103", "_ARC\n199,97\n202,100\n199,103", "_ARC\n185,103\n182,100\n185,97"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
    End Sub

    <Test>
    Public Sub 軸にDカットを付けて描く()
        Dim log = 付属(Of frm軸Dカット, frm軸Dカット入力)(Function(f) f.btnDカット入力, Sub(d) 打つ(d.txt長さ, "20"))
        Assert.That(Query("SELECT 軸径番号 || ' ' || 底幅 || ' ' || 長さ FROM TM_軸Dカット WHERE 図形番号 = 1"), [Is].EqualTo("1 15 20"))
        ' The flat 15 wide in the front view, 20 long in the side view.
        For Each x In {"_LINE\n122.5,106.6144\n122.5,93.3856", "_LINE\n107.5,106.6144\n107.5,93.3856", "_LINE\n177,106.614\n197,106.614"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
    End Sub

    <Test>
    Public Sub 軸にナット下ネジを付けて描く()
        Dim log = 付属(Of frm軸ナット下ネジ, frm軸ナット下ネジ入力)(Function(f) f.btnナット下ネジ入力, Sub(n) 打つ(n.txtネジ長さ, "25"))
        Assert.That(Query("SELECT 軸径番号 || ' ' || ピッチ || ' ' || ネジ長さ FROM TM_軸ナット下ネジ WHERE 図形番号 = 1"), [Is].EqualTo("1 1 25"))
        ' The M20×1 thread's root lines 25 long from the tip.
        For Each x In {"_LINE\n177,109.5\n202,109.5", "_LINE\n177,90.5\n202,90.5", "_LINE\n202,109.5\n202,90.5"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
    End Sub

    ' Clicks a button that opens a modal dialog, and works the dialog while it is shown.
    Private Sub モーダル(Of D As Form)(b As Button, 操作 As Action(Of D))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim w = Opened(Of D)()
                               If w Is Nothing OrElse Not w.Visible Then Return
                               t.Stop()
                               操作(w)
                               CType(w.Controls.Find("btn戻る", True)(0), Button).PerformClick()
                           End Sub
        t.Start()
        Click(b)
        t.Dispose()
    End Sub

    <Test>
    Public Sub 軸の寸法文字と仕上記号と寸法スタイルを設定して描く()
        Dim f = 軸()
        f.chk先端穴使用.Checked = True
        打つ(f.txt先端穴径, "8")
        打つ(f.txt先端穴長さ, "20")
        f.tdbg軸径.Row = 0
        モーダル(Of frm寸法ミニ)(f.btn径寸法, Sub(m) 公差(m, "0.02"))
        Click(f.btn寸法)
        Dim d = Opened(Of frm軸寸法)()
        モーダル(Of frm寸法ミニ)(d.btn寸法_先端穴径, Sub(m)
                                                       m.rdo公差入力_2.Checked = True
                                                       m.cbo公差.SelectedIndex = 1
                                                       打つ(m.txt上数値, "0.05")
                                                   End Sub)
        モーダル(Of frm仕上記号JIS94ミニ)(d.btn仕上_先端穴径, Sub(m) m.chk使用.Checked = True)
        モーダル(Of frm寸法設定)(d.btn寸法, Sub(m) 打つ(m.txt文字サイズ, "4"))
        モーダル(Of frm引出線設定)(d.btn引出線, Sub(m) 打つ(m.txt文字サイズ, "5"))
        モーダル(Of frm面取り寸法設定)(d.btn面取り寸法, Sub(m) 打つ(m.txt文字サイズ, "3"))
        モーダル(Of frm仕上記号設定)(d.btn仕上記号, Sub(m) 打つ(m.txt記号サイズ, "7"))
        Assert.That(d.txt寸法_先端穴径.Text & " " & d.txt仕上_先端穴径.Text, [Is].EqualTo("φ8[±0.05] 除去有+1.6"))
        Click(d.btn戻る)
        f = Opened(Of frm軸)()
        Click(f.btn基準点1)
        f.cbo作図種類.SelectedIndex = 1
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT 先端穴径寸法_公差 || ' ' || 先端穴径寸法_上数値 || ' ' || 先端穴径_仕上げ使用 || ' ' || 寸法_文字サイズ || ' ' || 引出線_文字サイズ || ' ' || 面取り寸法_文字サイズ || ' ' || 仕上_記号サイズ FROM TM_軸 WHERE 図形番号 = 1"),
                    [Is].EqualTo("1 0.05 -1 4 5 3 7"))
        Assert.That(Query("SELECT 径寸法_公差 || ' ' || 径寸法_上数値 FROM TM_軸径 WHERE 図形番号 = 1 AND 番号 = 1"), [Is].EqualTo("1 0.02"))
        ' Segment 1's φ20±0.02, the tip hole's φ8±0.05, dimensions in 4, the C1 note in 3 and the Ra 1.6 symbol at the tip hole.
        Dim log = CadLog().Replace(vbCrLf, vbLf)
        For Each x In {"_DIMPOST\nφ<>\\H0.8x;±0.02\\H1.25x;\n_DIMLINEAR\n140,90\n140,110", "_DIMPOST\nφ<>\\H0.8x;±0.05\\H1.25x;\n_DIMLINEAR\n140,96\n140,104", "_DIMTXT\n4\n", "R\n-45\nH\n3\n[\d.,]+\nC1\n",
                       "_LINE\n147.9793,96\n143.9378,103\n", "H\n4\n[\d.,]+\n1.6\n"}
            Assert.That(Regex.IsMatch(log, x.Replace("\n", vbLf)), [Is].True, x)
        Next
    End Sub

    ' frm寸法ミニ: a ± tolerance typed by hand.
    Private Sub 公差(m As frm寸法ミニ, v As String)
        m.rdo公差入力_2.Checked = True
        m.cbo公差.SelectedIndex = 1
        打つ(m.txt上数値, v)
    End Sub

    <Test>
    Public Sub フランジの寸法文字と仕上記号と角処理を設定して描く()
        Dim f = フランジ(False)
        Click(f.btn寸法)
        Dim d = Opened(Of frmフランジ寸法)()
        モーダル(Of frm寸法ミニ)(d.btn寸法_外径, Sub(m) 公差(m, "0.1"))
        モーダル(Of frm仕上記号JIS94ミニ)(d.btn仕上_外径, Sub(m) m.chk使用.Checked = True)
        Assert.That(d.txt寸法_外径.Text & " " & d.txt仕上_外径.Text, [Is].EqualTo("φ100[±0.1] 除去有+1.6"))
        Click(d.btn戻る)
        Click(Opened(Of frmフランジ)().btn角処理入力)
        Dim k = Opened(Of frmフランジ角処理)()
        k.cbo左外角処理.SelectedIndex = 1
        打つ(k.txt左外角の大きさ, "2")
        Click(k.btn戻る)
        f = Opened(Of frmフランジ)()
        Click(f.btn基準点1)
        f.cbo作図種類.SelectedIndex = 1
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT 外径寸法_公差 || ' ' || 外径寸法_上数値 || ' ' || 外径_仕上げ使用 || ' ' || 左外角処理 || ' ' || 左外角の大きさ FROM TM_フランジ WHERE 図形番号 = 1"), [Is].EqualTo("1 0.1 -1 1 2"))
        ' The C2 corner, φ100±0.1 and the Ra 1.6 symbol on the outside.
        Dim log = CadLog().Replace(vbCrLf, vbLf)
        For Each x In {"_LINE\n144,148\n146,150\n", "_DIMPOST\nφ<>\H0.8x;±0.1\H1.25x;\n_DIMLINEAR\n144,50\n144,150\nV", "_LINE\n158.3449,150\n155.4581,155\n", "H\n4\n161.2316,155.5\n1.6\n"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
        ' A C3 right inner corner on the plain φ40 bore (3 is the options' size for an edge line): the line across
        ' the bore, 3 in from the face.
        Click(f.btn角処理入力)
        k = Opened(Of frmフランジ角処理)()
        k.cbo右内角処理.SelectedIndex = 1
        打つ(k.txt右内角の大きさ, "3")
        Click(k.btn戻る)
        File.WriteAllText(LogFile, "")
        Click(Opened(Of frmフランジ)().btn作図)
        Assert.That(CadLog().Replace(vbCrLf, vbLf), Does.Contain("_LINE\n171,120\n171,80\n".Replace("\n", vbLf)))
    End Sub

    <Test>
    Public Sub ロールの寸法文字と角処理を設定して描く()
        Dim r = ロール(False)
        Click(r.btn寸法)
        Dim d = Opened(Of frmロール寸法)()
        モーダル(Of frm寸法ミニ)(d.btn寸法_外径, Sub(m) 公差(m, "0.1"))
        Assert.That(d.txt寸法_外径.Text, [Is].EqualTo("φ100[±0.1]"))
        Click(d.btn戻る)
        Click(Opened(Of frmロール)().btn角処理入力)
        Dim k = Opened(Of frmロール角処理)()
        k.cbo左外角処理.SelectedIndex = 1
        打つ(k.txt左外角の大きさ, "2")
        Click(k.btn戻る)
        r = Opened(Of frmロール)()
        Click(r.btn基準点1)
        r.cbo作図種類.SelectedIndex = 1
        Click(r.btn作図)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT 外径寸法_公差 || ' ' || 外径寸法_上数値 FROM TM_ロール寸法 WHERE 図形番号 = 1"), [Is].EqualTo("1 0.1"))
        Assert.That(Query("SELECT 左外角処理 || ' ' || 左外角の大きさ FROM TM_ロール WHERE 図形番号 = 1"), [Is].EqualTo("1 2"))
        Dim log = CadLog().Replace(vbCrLf, vbLf)
        For Each x In {"_LINE\n166.48,148\n168.48,150\n", "_DIMPOST\nφ<>\H0.8x;±0.1\H1.25x;\n_DIMLINEAR"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
        ' 裏面 of the solid body: its φ100 circle and no bore circle.
        File.WriteAllText(LogFile, "")
        r.cbo作図種類.SelectedIndex = 2
        Click(r.btn作図)
        log = CadLog().Replace(vbCrLf, vbLf)
        Assert.That(log, Does.Contain("_CIRCLE\n150,100\n150,150\n".Replace("\n", vbLf)))
        Assert.That(log, Does.Not.Contain("_CIRCLE\n150,100\n150,100\n".Replace("\n", vbLf)))
    End Sub

    <Test>
    Public Sub ロールのゴム巻ハッチングと特殊線を設定して描く()
        Dim r = ロール(False)
        r.cboゴム巻.SelectedIndex = 1
        打つ(r.txtゴム巻径, "120")
        打つ(r.txtゴム巻長さ, "300")
        r.chkハッチング.Checked = True
        r.chk短縮表示.Checked = True
        打つ(r.txt短縮長さ, "200")
        モーダル(Of frmハッチング設定)(r.btnハッチング, Sub(m)
                                                          m.cboパターン.SelectedIndex = 1
                                                          打つ(m.txt角度, "45")
                                                          打つ(m.txt尺度, "2")
                                                      End Sub)
        モーダル(Of frm特殊線設定)(r.btn特殊線, Sub(m) 打つ(m.txt短縮線_幅, "8"))
        Click(r.btn基準点1)
        r.cbo作図種類.SelectedIndex = 1
        Click(r.btn作図)
        Assert.That(Messages, [Is].Empty)
        Assert.That(Query("SELECT ハッチング_パターン || ' ' || ハッチング_角度 || ' ' || ハッチング_尺度 || ' ' || 短縮線_幅 FROM TM_ロール WHERE 図形番号 = 1"), [Is].EqualTo("1 45 2 8"))
        ' The rubber hatched in the second pattern, and the 300 long body shown 200 shorter with break lines 8 apart.
        Dim log = CadLog().Replace(vbCrLf, vbLf)
        For Each x In {"-HATCH\nP\nANSI32\n2\n45\nW\nN\n166.48,160\n262.48,160", "_LINE\n262.48,165\n262.48,35\n", "_LINE\n270.48,165\n270.48,35\n", "H\nT\n300\n"}
            Assert.That(log, Does.Contain(x.Replace("\n", vbLf)))
        Next
    End Sub
    ' The finish-symbol mini and the symbol drawn follow the drawing option (JIS94 above): JIS01 and JIS70.
    <Test>
    Public Sub 図形オプションの規格で仕上記号を入力して描く()
        For Each k In {0, 2}
            Fresh()
            Execute("UPDATE TM_図形オプション SET 図面内仕上記号 = " & k & " WHERE 番号 = 1")
            Dim f = 軸()
            f.chk先端穴使用.Checked = True
            打つ(f.txt先端穴径, "8")
            打つ(f.txt先端穴長さ, "20")
            Click(f.btn寸法)
            Dim d = Opened(Of frm軸寸法)()
            If k = 0 Then
                モーダル(Of frm仕上記号JIS01ミニ)(d.btn仕上_先端穴径, Sub(m) m.chk使用.Checked = True)
            Else
                モーダル(Of frm仕上記号JIS70ミニ)(d.btn仕上_先端穴径, Sub(m) m.chk使用.Checked = True)
            End If
            Assert.That(d.txt仕上_先端穴径.Text, [Is].EqualTo(If(k = 0, "除去有+Ra1.6", "1")))
            Click(d.btn戻る)
            f = Opened(Of frm軸)()
            Click(f.btn基準点1)
            f.cbo作図種類.SelectedIndex = 1
            Click(f.btn作図)
            Assert.That(Messages, [Is].Empty)
            ' JIS01: the symbol with its Ra 1.6 on the extended line; JIS70: one triangle.
            Dim xs = If(k = 0, {"_LINE\n143.6566,96\n149.4301,106\n167.2301,106\n", "H\n4\n149.4301,105.5\n\Q15;Ra\Q0; 1.6\n"},
                         {"_LINE\n154,96\n156.8865,101\n151.1135,101\n154,96\n"})
            For Each x In xs
                Assert.That(CadLog().Replace(vbCrLf, vbLf), Does.Contain(x.Replace("\n", vbLf)))
            Next
        Next
    End Sub
End Class
