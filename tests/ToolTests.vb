Imports 作図ツール

''' <summary>
''' The remaining tools, each from the menu on the stand-ins: the commands the CAD receives,
''' the settings read back after 戻る, and one mistake its check names.
''' </summary>
<TestFixture>
Public Class ToolTests

    <SetUp>
    Public Sub SetUp()
        Fresh()
    End Sub

    ''' <summary>The screen a menu button opens (the program is started when no menu is open).</summary>
    Private Shared Function Screen(Of T As Form)(b As Func(Of frmメインメニュー, Button)) As T
        ' With two operands, If returns the open menu when there is one and only otherwise starts
        ' the program, so screens can be chained without starting twice.
        Click(b(If(Opened(Of frmメインメニュー)(), Start())))
        Return Opened(Of T)()
    End Function

    ''' <summary>Back to the menu (which saves) and into the same screen again.</summary>
    Private Shared Function Reopen(Of T As Form)(back As Button, b As Func(Of frmメインメニュー, Button)) As T
        ' Clicking 戻る saves the screen's settings, so the reopened screen shows what was stored
        ' rather than what was typed.
        Click(back)
        Return Screen(Of T)(b)
    End Function

    ''' <summary>The CAD stand-in's log with its lines joined by "|"; the log is emptied.</summary>
    Private Shared Function Taken() As String
        ' Joining with | lets a whole command sequence be matched as one string. Emptying the log
        ' means the next Taken() sees only later commands, which is why tests call it just before
        ' 作図 to drop the commands sent while picking.
        Dim s = CadLog().Replace(vbLf, "|")
        File.WriteAllText(LogFile, "")
        Return s
    End Function

    ''' <summary>The user's picks in the CAD, from the next pick on.</summary>
    Private Shared Sub Picks(points As String)
        ' Points are x,y pairs separated by semicolons, e.g. 100,100;100,80 for two picks.
        Environment.SetEnvironmentVariable("CADSTUB_POINT", points)
    End Sub

    ''' <summary>A drawing of the CAD stand-in: run, it opens in the stand-in (stubs/cad/cadopen).</summary>
    Private Shared Function Drawing(dir As String, name As String) As String
        Directory.CreateDirectory(dir)
        Dim p = Path.Combine(dir, name)
        ' The drawing is a script whose #! line names cadopen in Bin. chmod +x makes it
        ' executable, so running the drawing runs cadopen.
        File.WriteAllText(p, "#!" & Path.Combine(Bin, "cadopen") & vbLf)
        Process.Start("chmod", "+x " & p).WaitForExit()
        Return p
    End Function

    <Test>
    Public Sub ネジ穴は八種の穴を引出線付きで描く()
        ' Each leader asks the CAD twice about its text style and waits 反応待ち時間 for the answer.
        Execute("UPDATE TM_全体オプション SET 反応待ち時間 = 0.3 WHERE 番号 = 1")
        ' One hole is drawn with a leader, size index 5 and pitch notation 1. The leader dialog
        ' sets text size 5 and is closed by its own 戻る.
        Dim f = Screen(Of frmネジ穴)(Function(m) m.btnネジ穴)
        f.rdo作図数_1.Checked = True
        f.rdo作図向き_2.Checked = True
        f.chk引出線使用.Checked = True
        f.cbo基準サイズ.SelectedIndex = 5
        f.cboピッチ表記.SelectedIndex = 1
        WhenShown(Of frm引出線設定)(Sub(d)
                                     入力(d.txt文字サイズ, "5")
                                     d.btn戻る.PerformClick()
                                 End Sub)
        Click(f.btn引出線)
        Click(f.btn基準点1_1)
        Taken()
        ' These are the expected leader texts for hole types 0 to 7. Type 0, the tapped hole,
        ' draws circles of radius 3.4 (the 6.8 pilot) and 4 (M8) at 100,100 with an 8 mm depth
        ' note.
        Dim 名称 = {"M8タップ×P1.25|", "M8タップ×P1.25|", "φ6.8キリ穴|", "φ9キリ穴|", "M8 CSボルト沈め穴|", "M2 皿ビス沈め穴|", "Rc\S1#16;|", "60°センター穴加工|"}
        For k = 0 To 7
            f.cbo図形種類.SelectedIndex = k
            Click(f.btn作図)
            Dim s = Taken()
            Assert.That(s, Does.StartWith("_CIRCLE|100,100|").And.Contain("_DIMTXT|5|").And.Contain("_LEADER|").And.Contain("|" & 名称(k)), k.ToString())
            If k = 0 Then Assert.That(s, Does.StartWith("_CIRCLE|100,100|3.4|_CIRCLE|100,100|4|").And.Contain("|\A1;深さ8mm|"))
        Next

        ' After the reopen, type 7, the last one drawn, is what was saved along with the leader
        ' and direction. The leader text size is stored in TM_ネジ穴 row 1.
        f = Reopen(Of frmネジ穴)(f.btn戻る, Function(m) m.btnネジ穴)
        Assert.That(f.cbo図形種類.SelectedIndex = 7 And f.chk引出線使用.Checked And f.rdo作図向き_2.Checked, [Is].True)
        Assert.That(Query("SELECT 引出線_文字サイズ FROM TM_ネジ穴 WHERE 作図番号 = 1"), [Is].EqualTo(5))
        f.cbo図形種類.SelectedIndex = 0
        入力(f.txtネジ径, "6.8")
        Click(f.btn作図)
        Assert.That(Messages.Last(), [Is].EqualTo("ネジ径を下穴径より大きくして下さい"))
        Assert.That(Taken(), [Is].Empty)

        ' Rc in section along a picked vertical, then oblique, axis: the thread lines (bottom 6.589, narrowing
        ' 0.031 × 7 a side) run inside the hole from point 1.
        f.rdo作図向き_1.Checked = True
        f.cbo使用点数.SelectedIndex = 1
        f.rdo基準点2_1.Checked = True
        f.cbo図形種類.SelectedIndex = 6
        ' On the vertical axis, the lines start 3.2945 (half of 6.589) either side of x = 100 and
        ' end 7 lower, at y = 93, 0.217 (0.031 × 7) closer in: 103.2945 to 103.0775. On the 45°
        ' axis each offset is divided by √2, e.g. 3.2945 / √2 = 2.3296.
        For Each c In {"100,100;100,80|_LINE|103.2945,100|103.0775,93||_LINE|96.7055,100|96.9225,93||",
                       "100,100;120,80|_LINE|102.3296,102.3296|107.1259,97.2264||_LINE|97.6704,97.6704|102.7736,92.8741||"}
            ' Each case is the picks, followed after the first | by the line commands expected.
            Picks(c.Split("|"c)(0))
            Click(f.btn基準点1_1) : Click(f.btn基準点2)
            Taken()
            Click(f.btn作図)
            Assert.That(Taken(), Does.Contain("|" & c.Substring(c.IndexOf("|"c) + 1)))
        Next
    End Sub

    <Test>
    Public Sub ネジ穴の初期化は既定のサイズのピッチを書く()
        Execute("UPDATE TM_ネジ穴 SET 作図数 = -1, 引出線使用 = -1, ピッチ表記 = 1, ネジ径 = 2, 底径 = 1.6, ネジ深さ = 4, 下穴深さ = 6 WHERE 作図番号 = 0")
        Dim f = Screen(Of frmネジ穴)(Function(m) m.btnネジ穴)
        f.cbo基準サイズ.SelectedIndex = 5
        Click(f.btn初期化)
        Click(f.btn基準点1_1)
        Click(f.btn作図)
        Assert.That(Taken(), Does.Contain("|M2タップ×P0.4|"))
    End Sub

    <Test>
    Public Sub 角処理はC面とR面を名前付きで描く()
        Dim f = Screen(Of frm角処理)(Function(m) m.btn角処理)
        f.rdo入力方法_1.Checked = True
        f.cbo図形方向.SelectedIndex = 0
        f.rdo角処理_1.Checked = True
        f.rdo形状_1.Checked = True
        入力(f.txt角の大きさ, "2")
        f.chk面取り寸法使用.Checked = True
        Click(f.btn基準点1)
        Taken()
        Click(f.btn作図)
        ' With size 2 at corner 100,100, the C chamfer is the line from 100,102 to 102,100, with
        ' its leader at the midpoint 101,101 labelled C2. The R form is an arc centred on 102,102
        ' through the same two points, labelled R2.
        Assert.That(Taken(), Does.StartWith("_LINE|100,102|102,100|").And.Contain("|_QLEADER|101,101|").And.EndWith("|C2||"))
        f.rdo角処理_2.Checked = True
        Click(f.btn作図)
        Assert.That(Taken(), Does.StartWith("_ARC|C|102,102|100,102|102,100|").And.EndWith("|R2||"))

        f = Reopen(Of frm角処理)(f.btn戻る, Function(m) m.btn角処理)
        Assert.That(f.rdo角処理_2.Checked And f.chk面取り寸法使用.Checked And f.txt角の大きさ.Text = "2", [Is].True)
        ' Right after switching to the three-point method, points 2 and 3 coincide, so the check
        ' stops before drawing.
        f.rdo入力方法_2.Checked = True
        Click(f.btn作図)
        Assert.That(Messages.Last(), [Is].EqualTo("基準点２と３が同じ座標になっています"))
        Assert.That(Taken(), [Is].Empty)
        ' ３点 R: the arc runs counter-clockwise from start to end, so the short fillet facing the corner.
        For Each c In {"20,30;50,30;20,0|22,28|22,30|20,28|", "0,0;10,0;10,10|4.8284,2|3.4142,3.4142|4.8284,0|"}
            Picks(c.Split("|"c)(0))
            Click(f.btn基準点1) : Click(f.btn基準点2) : Click(f.btn基準点3)
            Taken()
            Click(f.btn作図)
            Assert.That(Taken(), Does.StartWith("_ARC|C|" & c.Substring(c.IndexOf("|"c) + 1)))
        Next
    End Sub

    <Test>
    Public Sub ハッチングは二三四点の領域を塗る()
        Dim f = Screen(Of frmハッチング)(Function(m) m.btnハッチング)
        f.cboパターン.SelectedIndex = 2
        入力(f.txt角度, "45")
        入力(f.txt尺度, "2")
        f.chk枠線使用.Checked = True
        For Each c In {"0,0;20,10|0,0|20,0|20,10|0,10|", "0,0;20,0;20,10|0,0|20,0|20,10|", "0,0;20,0;20,10;0,10|0,0|20,0|20,10|0,10|"}
            Dim pts = c.Split("|"c)(0)
            Picks(pts)
            ' The index is the point count minus two: 2 points → 0, 3 → 1, 4 → 2. Two points are
            ' opposite corners of a rectangle, which is expanded to four vertices in the output.
            f.cbo使用点数.SelectedIndex = pts.Split(";"c).Length - 2
            Click(f.btn基準点1) : Click(f.btn基準点2) : Click(f.btn基準点3) : Click(f.btn基準点4)
            Taken()
            Click(f.btn作図)
            ' Pattern index 2 gives ANSI34, followed by scale 2 and angle 45; the boundary
            ' vertices come next and C closes them.
            Assert.That(Taken(), [Is].EqualTo("-HATCH|P|ANSI34|2|45|W|Y|" & c.Substring(pts.Length + 1) & "C|||"))
        Next

        f = Reopen(Of frmハッチング)(f.btn戻る, Function(m) m.btnハッチング)
        ' 使用点数 index 2 is the four-point case, drawn last.
        Assert.That({f.cboパターン.SelectedIndex, f.cbo使用点数.SelectedIndex}, [Is].EqualTo({2, 2}))
        Assert.That(f.txt角度.Text & " " & f.txt尺度.Text & " " & f.chk枠線使用.Checked, [Is].EqualTo("45 2 True"))
    End Sub

    <Test>
    Public Sub 溶接は塗りつぶした溶接記号を描く()
        Dim f = Screen(Of frm溶接)(Function(m) m.btn溶接)
        f.cbo図形種類.SelectedIndex = 0
        f.cbo方向.SelectedIndex = 1
        入力(f.txtサイズ, "3")
        Click(f.btn基準点1)
        Taken()
        Click(f.btn作図)
        ' Size 3 about 100,100 spans 97 to 103. Type 0 fills a half circle on that span, and type
        ' 7 fills a triangle whose apex is 3 up, at 100,103.
        Assert.That(Taken(), [Is].EqualTo("-HATCH|P|S|W|N|97,100|103,100|A|CE|100,100|97,100|CL|||"))
        f.cbo図形種類.SelectedIndex = 7
        Click(f.btn作図)
        Assert.That(Taken(), Does.StartWith("_SOLID|100,103|103,100|97,100|"))

        f = Reopen(Of frm溶接)(f.btn戻る, Function(m) m.btn溶接)
        Assert.That({f.cbo図形種類.SelectedIndex, f.cbo方向.SelectedIndex}, [Is].EqualTo({7, 1}))
        Assert.That(f.txtサイズ.Text, [Is].EqualTo("3"))
    End Sub

    <Test>
    Public Sub バランスウェイトは側面溶接とビス止めを描く()
        Dim f = Screen(Of frmバランスウェイト)(Function(m) m.btnバランスウェイト)
        入力(f.txt縦幅, "8")
        入力(f.txt横幅, "50")
        入力(f.txt文字サイズ, "3")
        入力(f.txt溶接サイズ, "4")
        Click(f.btn基準点1)
        Taken()
        Click(f.btn作図)
        Assert.That(Taken(), Does.StartWith("_LINE|100,104|111.825,104||").And.Contain("|_SOLID|100,104|104,104|100,108|").And.EndWith("|-MTEXT|102.5,100|J|ML|H|3|102.5,100|B.W||"))
        f.rdo形状_2.Checked = True
        Click(f.btn作図)
        Dim s = Taken()
        Assert.That(s, Does.StartWith("_LINE|75,108|75,100||_LINE|125,108|125,100||").And.Contain("|_LINE|87.5,86|87.5,116||").And.EndWith("|_LINE|112.5,86|112.5,116||"))

        f = Reopen(Of frmバランスウェイト)(f.btn戻る, Function(m) m.btnバランスウェイト)
        Assert.That(f.rdo形状_2.Checked And f.txt縦幅.Text = "8" And f.txt横幅.Text = "50", [Is].True)
        f.rdo形状_1.Checked = True
        入力(f.txt文字サイズ, "10")
        Click(f.btn作図)
        ' 縦幅 8 is smaller than text size 10, so the check blocks the drawing.
        Assert.That(Messages.Last(), [Is].EqualTo("縦幅が文字サイズより小さくなっています"))
        Assert.That(Taken(), [Is].Empty)
    End Sub

    <Test>
    Public Sub 特殊線は短縮線と断面線と断面曲線を描く()
        Dim f = Screen(Of frm特殊線)(Function(m) m.btn特殊線)
        入力(f.txt幅, "4")
        入力(f.txt余分長さ, "2")
        入力(f.txt直径, "20")
        Click(f.btn基準点1)
        Taken()
        ' Width 4 puts the lines at x = 98 and 102. Half the diameter plus 余分長さ (10 + 2) gives y
        ' from 88 to 112, and the zigzag and spline bend at the thirds, 104 and 96.
        Dim 出力 = {"_LINE|98,112|98,88||_LINE|102,112|102,88||", "_LINE|102,112|98,104|102,96|98,88||", "_spline|102,112|98,104|102,96|98,88||||"}
        For n = 0 To 2
            f.cbo線種類.SelectedIndex = n
            Click(f.btn作図)
            Assert.That(Taken(), [Is].EqualTo(出力(n)))
        Next

        f = Reopen(Of frm特殊線)(f.btn戻る, Function(m) m.btn特殊線)
        Assert.That(f.cbo線種類.SelectedIndex & " " & f.txt幅.Text & " " & f.txt余分長さ.Text & " " & f.txt直径.Text, [Is].EqualTo("2 4 2 20"))
    End Sub

    <Test>
    Public Sub 垂線は二点から垂線と平行線を描く()
        Picks("0,0;10,0")
        Dim f = Screen(Of frm垂線)(Function(m) m.btn垂線)
        入力(f.txt垂線距離, "5")
        f.rdo垂線の向き_2.Checked = True
        f.chk平行線使用.Checked = True
        f.chk基準点1垂線使用.Checked = True
        f.chk基準点2垂線使用.Checked = False
        Click(f.btn基準点1)
        Click(f.btn基準点2)
        Taken()
        Click(f.btn作図)
        ' From 0,0 and 10,0 at distance 5, direction 2 draws only point 1's perpendicular, down to
        ' 0,-5. The parallel line joins its end to 10,-5.
        Assert.That(Taken(), [Is].EqualTo("_LINE|0,0|0,-5||_LINE|0,-5|10,-5||"))

        f = Reopen(Of frm垂線)(f.btn戻る, Function(m) m.btn垂線)
        Assert.That(f.txt垂線距離.Text = "5" And f.rdo垂線の向き_2.Checked And f.chk平行線使用.Checked And Not f.chk基準点2垂線使用.Checked, [Is].True)
        ' Both picks return 3,3 here, and a perpendicular between equal points is refused.
        Picks("3,3")
        Click(f.btn基準点1)
        Click(f.btn基準点2)
        Taken()
        Click(f.btn作図)
        Assert.That(Messages.Last(), [Is].EqualTo("同座標での垂線作成は出来ません"))
        Assert.That(Taken(), [Is].Empty)
    End Sub

    <Test>
    Public Sub 文字は枠と分数と傾斜と間隔付きで書く()
        Dim f = Screen(Of frm文字)(Function(m) m.btn文字)
        f.txt文字_左.Text = "AB"
        f.txt文字_右_上付き.Text = "1"
        f.txt文字_右_下付き.Text = "2"
        f.cbo文字_右_形式.SelectedIndex = 1
        f.chk文字領域指定.Checked = True
        f.chkボックス使用.Checked = True
        入力(f.txt幅, "30")
        入力(f.txt高さ, "10")
        入力(f.txt文字サイズ, "5")
        入力(f.txt上下文字サイズ尺度, "0.5")
        入力(f.txt傾斜角度, "15")
        入力(f.txt文字間隔尺度, "1.5")
        Click(f.btn基準点1)
        Taken()
        Click(f.btn作図)
        ' The MTEXT codes carry the settings: \Q15 the 15° slant, \T1.5 the spacing, \H0.5x the
        ' half-size stacked part and \S1/2 the 1 over 2 stack. The box runs 30 right and 10 down
        ' from 100,100, to 130,90.
        Assert.That(Taken(), Does.Contain("|-MTEXT|100,100|J|TL|H|5|100,100|\A1;\Q15;\T1.5;AB\H0.5x;\S1/2;||").And.EndWith("|_LINE|100,90|130,90|130,100|100,100|100,90||"))

        f = Reopen(Of frm文字)(f.btn戻る, Function(m) m.btn文字)
        Assert.That(f.txt文字_左.Text & " " & f.txt幅.Text & " " & f.cbo文字_右_形式.SelectedIndex & " " & f.txt傾斜角度.Text, [Is].EqualTo("AB 30 1 15"))
        f.txt文字_左.Text = "" : f.txt文字_右_上付き.Text = "" : f.txt文字_右_下付き.Text = ""
        ' With all three text fields empty, the check reports that there is no text and nothing is
        ' sent.
        Click(f.btn作図)
        Assert.That(Messages.Last(), [Is].EqualTo("文字がありません"))
        Assert.That(Taken(), [Is].Empty)
    End Sub

    <Test>
    Public Sub 全体オプションは次の作図に使われる()
        Dim jpg = Path.Combine(Bin, "写真.jpg")
        ' A 7×5 JPEG lets the menu picture be checked by its size once the path has been saved.
        Using b As New System.Drawing.Bitmap(7, 5)
            b.Save(jpg, System.Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Click(Start().btnオプション)
        Click(Opened(Of frmオプション)().btn全体オプション)
        Dim f = Opened(Of frm全体オプション)()
        f.cboCADバージョン.SelectedIndex = 1
        f.chk既存レイヤー使用.Checked = True
        f.txt図形線レイヤー名.Text = "外形"
        f.txt寸法線レイヤー名.Text = "寸法"
        f.chk既存文字スタイル使用.Checked = True
        f.chkフォント文字幅計測.Checked = False
        f.txtスタイル名_引出線.Text = "引出"
        f.cboフォント名_引出線.Text = "FontA"
        f.txtスタイル名_面取り寸法.Text = "面取"
        f.cboフォント名_面取り寸法.Text = "FontB"
        入力(f.txt指定待ち時間, "1")
        f.cbo写真.SelectedIndex = 24
        FileAnswer = jpg
        Click(f.btn参照)
        Click(f.btn戻る)
        ' The settings reach row 1 of TM_全体オプション when this screen's 戻る is clicked, before the
        ' options menu is left.
        Assert.That(Query("SELECT フォント名_引出線 || ',' || 図形線レイヤー名 || ',' || 指定待ち時間 || ',' || パス FROM TM_全体オプション WHERE 番号 = 1"), [Is].EqualTo("FontA,外形,1," & jpg))
        Click(Opened(Of frmオプション)().btn戻る)
        Assert.That(Opened(Of frmメインメニュー)().pic写真.Image.Size, [Is].EqualTo(New System.Drawing.Size(7, 5)))

        ' The hole drawing then uses the saved layers and style: -LAYER S switches to 外形 before
        ' the circles and to 寸法 before the leader, whose style 引出 uses FontA.
        Dim h = Screen(Of frmネジ穴)(Function(m) m.btnネジ穴)
        h.rdo作図数_1.Checked = True
        h.rdo作図向き_2.Checked = True
        h.chk引出線使用.Checked = True
        h.cbo基準サイズ.SelectedIndex = 5
        Click(h.btn基準点1_1)
        Click(h.btn作図)
        ' Before 2007 the CAD takes Shift-JIS and is not asked its version; the leader's own style and font.
        Assert.That(Taken(), Does.StartWith("; encoding Shift-JIS|ID|").And.Contain("|-LAYER|S|外形||CELTSCALE|1|_CIRCLE|100,100|3.4|") _
                    .And.Contain("|-LAYER|S|寸法||CELTSCALE|1|-STYLE|引出|FontA|").And.Contain("|M8タップ\~|"))
        ' A pick the user never makes is given up after the 1 second set here.
        Environment.SetEnvironmentVariable("CADSTUB_CANCEL", "wait")
        ' The start time lets the test check that the pick is given up well inside 5 seconds.
        Dim t = DateTime.Now
        Click(h.btn基準点1_1)
        Environment.SetEnvironmentVariable("CADSTUB_CANCEL", Nothing)
        Assert.That(Messages.Last(), [Is].EqualTo("基準点を取得できません"))
        Assert.That((DateTime.Now - t).TotalSeconds, [Is].LessThan(5))

        ' After 初期化, a path typed and entered is kept whole, not cut to 50 characters as a style name.
        Dim photo = Path.Combine(Bin, "会社紹介", "本社工場と第二工場の写真_二〇〇八年度撮影分", "本社工場_正面玄関から見た全景と周辺の様子.jpg")
        ' The nested folders make a path far longer than 50 characters.
        Directory.CreateDirectory(Path.GetDirectoryName(photo))
        File.Copy(jpg, photo, True)
        Click(Reopen(Of frmオプション)(h.btn戻る, Function(m) m.btnオプション).btn全体オプション)
        f = Opened(Of frm全体オプション)()
        Click(f.btn初期化)
        f.cbo写真.SelectedIndex = 24
        入力(f.txtパス, photo)
        Click(f.btn戻る)
        Assert.That(Query("SELECT パス FROM TM_全体オプション WHERE 番号 = 1"), [Is].EqualTo(photo))
    End Sub

    <Test>
    Public Sub 変換出力は二図面をDXFにし選んだ版のDWGで保存する()
        Dim dir = Path.Combine(Bin, "変換")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        ' Two DWG drawings go to DXF, then a DXF drawing goes to DWG; opening each runs cadopen.
        Dim a = Drawing(dir, "a.dwg"), b = Drawing(dir, "b.dwg"), c = Drawing(dir, "c.dxf")
        Dim out = Path.Combine(dir, "out")
        Directory.CreateDirectory(out)
        Dim f = Screen(Of frm変換出力)(Function(m) m.btn変換出力)
        f.rdo記録形式_1.Checked = True
        Click(f.btn取得)
        ' The DXF list is newest first and the DWG list oldest first, so index 1 selects 2004 in
        ' one and 2000 in the other.
        Assert.That(f.cboDXFバージョン.Items, [Is].EqualTo({"2007", "2004", "2000", "R12"}))
        f.cboDXFバージョン.SelectedIndex = 1
        f.txt出力フォルダ.Text = out
        FileAnswer = a : Click(f.btn参照)
        FileAnswer = b : Click(f.btn参照)
        Taken()
        Click(f.btn変換)
        Assert.That(Messages.Last(), [Is].EqualTo("2件のファイルを変換しました"))
        Dim s = Taken()
        ' Each output takes the drawing's base name with an upper-case extension in the chosen
        ' folder; the log line adds the version after it.
        Assert.That(s, Does.Contain("; open " & a & "|").And.Contain("; dxfout " & out & "/a.DXF 2004|").And.Contain("; dxfout " & out & "/b.DXF 2004|"))
        Assert.That(File.Exists(Path.Combine(out, "a.DXF")) And File.Exists(Path.Combine(out, "b.DXF")), [Is].True)

        f.rdo記録形式_2.Checked = True
        Click(f.btnクリア)
        Click(f.btn取得)
        Assert.That(f.cboDWGバージョン.Items, [Is].EqualTo({"R14", "2000", "2004", "2007"}))
        f.cboDWGバージョン.SelectedIndex = 1
        FileAnswer = c : Click(f.btn参照)
        Taken()
        Click(f.btn変換)
        ' The SAVEAS command carries the path built with a backslash, while the log line records
        ' it with a slash.
        Assert.That(Taken(), Does.Contain("|SAVEAS|2000|" & out & "\c.DWG|; saveas " & out & "/c.DWG 2000|"))
        Assert.That(File.Exists(Path.Combine(out, "c.DWG")), [Is].True)

        f = Reopen(Of frm変換出力)(f.btn戻る, Function(m) m.btn変換出力)
        Assert.That(f.rdo記録形式_2.Checked And f.cboDWGバージョン.Text = "2000" And f.txt出力フォルダ.Text = out, [Is].True)
        FileAnswer = c : Click(f.btn参照)
        ' The file is chosen and then deleted, so the conversion reports it missing and issues no
        ' SAVEAS.
        File.Delete(c)
        Click(f.btn変換)
        Assert.That(Messages.Last(), [Is].EqualTo(c & "が見つかりません"))
        Assert.That(Taken(), Does.Not.Contain("SAVEAS"))
    End Sub

    <Test>
    Public Sub 連続印刷は二図面をCADの一覧から選んだ出力先と用紙で印刷する()
        Dim dir = Path.Combine(Bin, "印刷")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Dim a = Drawing(dir, "a.dwg"), b = Drawing(dir, "b.dwg")
        ' The CADSTUB variables set the lists the CAD returns. Finally clears them, so later tests
        ' see no leftover devices or papers.
        Environment.SetEnvironmentVariable("CADSTUB_PLOTTERS", "なし;DWF6 ePlot.pc3;LP-S100")
        Environment.SetEnvironmentVariable("CADSTUB_PAPERS", "A4;A3;B4")
        Try
            Dim f = Screen(Of frm連続印刷)(Function(m) m.btn連続印刷)
            Click(f.btn取得_出力デバイス)
            Assert.That(f.cbo出力デバイス.Items, [Is].EqualTo({"なし", "DWF6 ePlot.pc3", "LP-S100"}))
            f.cbo出力デバイス.SelectedIndex = 2
            Click(f.btn取得_用紙サイズ)
            Assert.That(f.cbo用紙サイズ.Items, [Is].EqualTo({"A4", "A3", "B4"}))
            f.cbo用紙サイズ.SelectedIndex = 2
            Click(f.btn印刷)
            ' Printing with no file chosen is refused first.
            Assert.That(Messages.Last(), [Is].EqualTo("ファイルを選択して下さい"))
            FileAnswer = a : Click(f.btn参照)
            FileAnswer = b : Click(f.btn参照)
            Taken()
            Click(f.btn印刷)
            Assert.That(Messages.Last(), [Is].EqualTo("2件のファイルを印刷しました"))
            Dim s = Taken()
            Assert.That(s, Does.Contain("; open " & a & "|").And.Contain("; open " & b & "|"))
            ' Splitting on the plot line gives three parts only when the line appears twice, once
            ' for each drawing.
            Assert.That(s.Split({"; plot LP-S100 B4|"}, StringSplitOptions.None).Length, [Is].EqualTo(3))

            f = Reopen(Of frm連続印刷)(f.btn戻る, Function(m) m.btn連続印刷)
            Assert.That(f.cbo出力デバイス.Text & "," & f.cbo用紙サイズ.Text, [Is].EqualTo("LP-S100,B4"))
        Finally
            Environment.SetEnvironmentVariable("CADSTUB_PLOTTERS", Nothing)
            Environment.SetEnvironmentVariable("CADSTUB_PAPERS", Nothing)
        End Try
    End Sub
End Class
