Imports System.ComponentModel
Imports System.Reflection
Imports 作図ツール

''' <summary>Dimensions, finish symbols, boxes, surface patterns, water channels and spiral fins.</summary>
<TestFixture>
Public Class DimensionTests

    <SetUp>
    Public Sub SetUp()
        ' Each test starts from these three picks: 100,100 and 130,100 for the first two reference
        ' points and 115,120 for the third.
        Fresh()
        Points("100,100;130,100;115,120")
    End Sub

    ''' <summary>
    ''' Shared by all tests and never reset, so every Points call writes a longer run of leading
    ''' spaces than any call before it.
    ''' </summary>
    Private Shared picks As Integer

    ''' <summary>The user's next clicks in the CAD (the stand-in starts its list afresh when the text changes).</summary>
    Private Shared Sub Points(list As String)
        ' The growing space prefix makes the variable's text differ on every call, even when the
        ' list repeats, so the pick list starts over each time. The fourth call, for example,
        ' writes four spaces and then the list.
        picks += 1
        Environment.SetEnvironmentVariable("CADSTUB_POINT", New String(" "c, picks) & list)
    End Sub

    ''' <summary>Types a value into a box and leaves it, as the user does.</summary>
    Private Shared Sub Put(c As Control, text As String)
        ' OnEnter, OnValidating and OnLeave are protected, so they are reached by reflection. Each
        ' one raises its event on the control, which lets handlers that check or store a value on
        ' Validating or Leave run as they would after real typing. A Cancel set on the
        ' CancelEventArgs is never looked at.
        Dim raise = Sub(m As String, e As EventArgs) GetType(Control).GetMethod(m, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        raise("OnEnter", EventArgs.Empty)
        ' The text changes between Enter and Validating, the same order a user's edit takes.
        c.Text = text
        raise("OnValidating", New CancelEventArgs())
        raise("OnLeave", EventArgs.Empty)
    End Sub

    ''' <summary>Menu → the given button(s) → the screen of type T.</summary>
    Private Shared Function Screen(Of T As Form)(ParamArray path As String()) As T
        Dim f As Form = Start()
        For Each b In path
            ' Each step reads, from the current screen, the private field named with a leading
            ' underscore before the button's name (for example _btn寸法), and clicks that button.
            Click(CType(f.GetType().GetField("_" & b, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button))
            ' Application.OpenForms lists forms in the order they opened, so the last visible,
            ' undisposed one is the screen the click just brought up. Hidden menus and disposed
            ' screens are passed over.
            f = Application.OpenForms.Cast(Of Form).Last(Function(x) Not x.IsDisposed AndAlso x.Visible)
        Next
        Return CType(f, T)
    End Function

    ''' <summary>The screen opened afresh, reading its saved settings.</summary>
    Private Shared Function Reopen(Of T As {Form, New})() As T
        ' A new instance, not the one used for drawing, so the values asserted on it can only come
        ' from what the screen stored and reads back as it opens.
        Dim f As New T()
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>The CAD log's lines joined with "|".</summary>
    Private Shared Function Lines() As String
        ' Each log line becomes one |-separated field, so an empty line shows as ||. For example,
        ' a line command with its two points and a blank line reads |_LINE|100,110|130,110||.
        Return CadLog().Replace(vbLf, "|")
    End Function

    <Test>
    Public Sub 寸法は文字と公差を付けて長さ寸法を描く()
        Dim f = Screen(Of frm寸法)("btn寸法関連", "btn寸法")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo寸法種類.SelectedIndex = 0
        f.cbo寸法平面.SelectedIndex = 1
        f.rdo基準点3使用_1.Checked = True
        ' rdo公差入力_2 takes the tolerance from the two boxes typed below, while rdo公差入力_1 further
        ' down takes it from the standard's lists.
        f.rdo公差入力_2.Checked = True
        f.cbo公差.SelectedIndex = 2
        Put(f.txt上数値, "0.02")
        Put(f.txt下数値, "-0.01")
        f.cbo前文字.Text = "φ"
        Put(f.txt文字サイズ, "3.5")
        f.cbo矢印種類.SelectedIndex = 16
        Click(f.btn基準点1) : Click(f.btn基準点2) : Click(f.btn基準点3)
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        ' 塗り潰しデータム is the CAD's filled datum triangle, the pair of 空白データム's _DATUMBLANK.
        Assert.That(Lines(), Does.Contain("|_DIMBLK|_DATUMFILLED|").And.Not.Contain("ANSI31"))
        ' The tolerance is stacked at 0.8 of the text height, and \H1.25x (1 / 0.8) sets the
        ' height back. The points are SetUp's three, with 115,120 given last.
        Assert.That(Lines(), Does.Contain("|_DIMTXT|3.5|").And.Contain("|_DIMPOST|φ<>\H0.8x;\S+0.02^-0.01;\H1.25x;|_DIMLINEAR|100,100|130,100|H|T||115,120|"))
        Assert.That(Reopen(Of frm寸法)().txt上数値.Text, [Is].EqualTo("0.02"))
        ' A hole's P8 by the standard: no Δ (that is for IT7 and finer), -0.022 and -0.055 at 30.
        f = Opened(Of frm寸法)()
        f.rdo公差入力_1.Checked = True
        f.cbo規格_分類.SelectedIndex = 1
        f.cbo規格_頭.SelectedIndex = 17
        f.cbo規格_数値.SelectedIndex = 7
        ' SetUp's points are given again, and the changed text makes the picks start over at
        ' 100,100.
        Points("100,100;130,100;115,120")
        Click(f.btn基準点1) : Click(f.btn基準点2) : Click(f.btn基準点3)
        Click(f.btn作図)
        Assert.That(Lines(), Does.Contain("|_DIMPOST|φ<>P8\H0.8x;\S-0.022^-0.055;\H1.25x;|_DIMLINEAR|100,100|130,100|H|T||115,120|"))

        ' The same point twice: the check's message and nothing drawn.
        Fresh()
        ' Only one point is listed, so both reference buttons get 100,100 and the distance between
        ' them is 0.
        Points("100,100")
        f = Screen(Of frm寸法)("btn寸法関連", "btn寸法")
        Click(f.btn基準点1) : Click(f.btn基準点2)
        Click(f.btn作図)
        Assert.That(Messages, [Is].EqualTo({"基準点の距離が０になっています"}))
        Assert.That(CadLog(), Does.Not.Contain("_DIMLINEAR"))
        ' A radius takes no reference points: the user picks the arc.
        f.cbo寸法種類.SelectedIndex = 1
        f.rdo基準点3使用_2.Checked = True
        Click(f.btn作図)
        Assert.That(Messages.Count, [Is].EqualTo(1))
        ' Messages.Count staying at 1 shows that the radius was drawn with no new message; the log
        ' shows the object pick and then the one listed point.
        Assert.That(Lines(), Does.EndWith("|_DIMPOST|R<>|_DIMRADIUS|; pick object|T||; pick 100.0000,100.0000,0.0000|"))
    End Sub

    <Test>
    Public Sub 出力済み寸法更新は一括寸法の値で寸法スタイルを当て直す()
        Dim f = Screen(Of frm寸法)("btn寸法関連", "btn寸法")
        f.cbo一括寸法.SelectedIndex = 0
        Put(f.txt文字サイズ尺度, "0.5")
        ' Index 1 chooses the first preset, gstu一括寸法(0), whose sizes the assertion expects rather
        ' than the 0.5 typed while index 0 was chosen.
        f.cbo一括寸法.SelectedIndex = 1
        f.cbo寸法平面.SelectedIndex = 1
        f.rdo公差入力_2.Checked = True
        f.cbo公差.SelectedIndex = 1
        Put(f.txt上数値, "0.1")
        Click(f.btn基準点1) : Click(f.btn基準点2)
        Click(f.btn更新)
        Dim preset = gstu一括寸法(0)
        Assert.That(Messages, [Is].Empty)
        ' The log must end with the -DIMSTYLE command followed by A.
        Assert.That(Lines(), Does.Contain("|_DIMTXT|" & preset.sng寸法_文字サイズ & "|") _
            .And.Contain("\H" & preset.sng寸法_文字サイズ尺度 & "x;").And.EndWith("|-DIMSTYLE|A|"))
    End Sub

    <Test>
    Public Sub 面取り寸法は引出線と文字を描く()
        Dim f = Screen(Of frm面取り寸法)("btn寸法関連", "btn面取り寸法")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo使用点数.SelectedIndex = 1
        ' An empty content is refused with a message. The count later shows the successful draw
        ' adds no second message.
        Put(f.txt内容, "")
        Click(f.btn作図)
        Assert.That(Messages, [Is].EqualTo({"内容がありません"}))
        Put(f.txt内容, "C2")
        Put(f.txt文字サイズ, "4")
        Click(f.btn基準点1) : Click(f.btn基準点2)
        Click(f.btn作図)
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        ' The text goes 1 above the second point, at 130,101. It is justified bottom-right, with
        ' height 4 from txt文字サイズ.
        Assert.That(Lines(), Does.EndWith("|_QLEADER|100,100|130,100|; ESC|-MTEXT|130,101|J|BR|R|0|H|4|130,101|C2||"))
        Assert.That(Reopen(Of frm面取り寸法)().txt内容.Text, [Is].EqualTo("C2"))
    End Sub

    <Test>
    Public Sub 引出線は二行の注記を描く()
        Dim f = Screen(Of frm引出線)("btn寸法関連", "btn引出線")
        f.cbo一括寸法.SelectedIndex = 0
        ' Nothing has been typed yet, so the first draw stops at the no-text message.
        f.cbo使用点数.SelectedIndex = 0
        Click(f.btn作図)
        Assert.That(Messages, [Is].EqualTo({"文字がありません"}))
        Put(f.txt上文字_左, "M10")
        Put(f.txt上文字_右_上付き, "+0.1")
        Put(f.txt上文字_右_下付き, "0")
        Put(f.txt下文字_左, "深さ20")
        Click(f.btn基準点1) : Click(f.btn基準点2)
        Click(f.btn作図)
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        ' +0.1 over 0 becomes the stacked pair \S+0.1^0;, and the lower line's 深さ20 comes in a
        ' later -MTEXT.
        Assert.That(Lines(), Does.Contain("|_LEADER|100,100|130,100|").And.Contain("M10").And.Contain("\S+0.1^0;").And.Match("-MTEXT.*深さ20"))
        Assert.That(Reopen(Of frm引出線)().txt下文字_左.Text, [Is].EqualTo("深さ20"))
    End Sub

    <Test>
    Public Sub 面指定矢印は二本の矢印と文字を描く()
        Dim f = Screen(Of frm面指定矢印)("btn寸法関連", "btn面指定矢印")
        f.cbo一括寸法.SelectedIndex = 0
        f.rdo作図数_2.Checked = True
        Put(f.txt上文字, "A")
        Put(f.txt下文字, "B")
        Click(f.btn基準点1)
        ' Setting CADSTUB_NOCAD to 1 makes this draw find no CAD running. Setting it to Nothing
        ' removes the variable again before the retry.
        Environment.SetEnvironmentVariable("CADSTUB_NOCAD", "1")
        Click(f.btn作図)
        Environment.SetEnvironmentVariable("CADSTUB_NOCAD", Nothing)
        Assert.That(Messages, [Is].EqualTo({"AutoCAD か AutoCADLT を起動して下さい"}))
        Click(f.btn作図)
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        Dim log = Lines()
        ' Splitting on _QLEADER gives one more piece than there are leaders, so 3 means the two
        ' arrows rdo作図数_2 asks for.
        Assert.That(log.Split({"_QLEADER"}, StringSplitOptions.None).Length, [Is].EqualTo(3))
        Assert.That(log, Does.Match("-MTEXT.*\|A\|.*-MTEXT.*\|B\|"))
        Assert.That(Reopen(Of frm面指定矢印)().rdo作図数_2.Checked, [Is].True)
    End Sub

    <Test>
    Public Sub バルーンは丸に番号を描く()
        Dim f = Screen(Of frmバルーン)("btn寸法関連", "btnバルーン")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo使用点数.SelectedIndex = 1
        f.cboバルーン形状.SelectedIndex = 0
        Put(f.txt内容, "12")
        Put(f.txtバルーン半径, "5")
        Click(f.btn基準点1) : Click(f.btn基準点2)
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        ' The balloon of radius 5 is centred on the second point, 130,100, so the leader stops at
        ' its edge: 130 − 5 = 125. The circle is given by its centre and that same edge point.
        Assert.That(Lines(), Does.Contain("|_QLEADER|100,100|125,100|").And.Contain("|_CIRCLE|130,100|125,100|").And.Match("-MTEXT.*\|MC\|.*\|12\|"))
        Assert.That(Reopen(Of frmバルーン)().txt内容.Text, [Is].EqualTo("12"))
    End Sub

    <Test>
    Public Sub ボックスは中心線と軸公差の寸法を付けて描く()
        Dim f = Screen(Of frmボックス)("btnボックス")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo使用点数.SelectedIndex = 1
        f.rdo基準点2_2.Checked = True
        Put(f.txt径, "20")
        f.chk寸法使用.Checked = True
        f.chk基準線使用.Checked = True
        ' Each WhenShown is set before the click that opens its dialog. Its handler fills the
        ' dialog and leaves through btn戻る.
        Click(f.btn寸法)
        Dim s = Opened(Of frmボックス寸法)()
        WhenShown(Of frm寸法ミニ)(Sub(d)
                                    d.rdo公差入力_1.Checked = True
                                    d.cbo規格_頭.SelectedIndex = d.cbo規格_頭.FindStringExact("h")
                                    d.cbo規格_数値.SelectedIndex = d.cbo規格_数値.FindStringExact("7")
                                    d.btn戻る.PerformClick()
                                End Sub)
        Click(s.btn寸法_径)
        Assert.That(s.txt寸法_径.Text, Does.Contain("h7"))
        WhenShown(Of frm寸法設定)(Sub(d)
                                   Put(d.txt文字サイズ, "5")
                                   Put(d.txt文字サイズ尺度, "0.7")
                                   ' abc is not a number; only the accepted text size and scale
                                   ' are checked afterwards.
                                   Put(d.txt矢印サイズ, "abc")
                                   d.btn戻る.PerformClick()
                               End Sub)
        Click(s.btn寸法)
        Click(s.btn戻る)
        f = Opened(Of frmボックス)()
        ' The scale chosen in the dialog is already stored in TM_ボックス's row for 作図番号 1 once the
        ' screens are left.
        Assert.That(CSng(Query("SELECT 寸法_文字サイズ尺度 FROM TM_ボックス WHERE 作図番号 = 1")), [Is].EqualTo(0.7F))

        Click(f.btn基準点1) : Click(f.btn基準点2)
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        Dim log = Lines()
        ' The diameter 20 is centred on y 100, so the box's upper line runs at y 110 out to the
        ' second point's x of 130. In the dimension below, \H1.429x is 1 / 0.7 rounded, undoing
        ' the 0.7 set in frm寸法設定.
        Assert.That(log, Does.Contain("|_LINE|100,110|130,110|").And.Contain("|_DIMTXT|5|"))
        ' h7 on 20 mm: 0 / -0.021, as the dialog showed.
        Assert.That(log, Does.Contain("|_DIMPOST|φ<>h7\H0.7x;\S 0^-0.021;\H1.429x;|_DIMLINEAR|100,90|100,110|V|T||80,90|"))
        Assert.That(Reopen(Of frmボックス)().txt径.Text, [Is].EqualTo("20"))

        ' Two-point mode (index 1) with both picks at 100,100 must be refused.
        SamePoints(Of frmボックス)(Sub(g) g.cbo使用点数.SelectedIndex = 1, "btnボックス")
    End Sub

    <Test>
    Public Sub 設定画面は値を呼出元に返し誤りは前の値に戻す()
        Start()
        ' Known starting values show whether a refused entry leaves a value as it was: an arrow
        ' size of 3 stays 3 after abc.
        gstu寸法 = New 寸法 With {.sng文字サイズ = 3, .sng文字サイズ尺度 = 0.8, .sng矢印サイズ = 3, .sng文字オフセット = 1, .byt矢印種類 = 0}
        WhenShown(Of frm面取り寸法設定)(Sub(d)
                                       Put(d.txt文字サイズ, "4.5")
                                       Put(d.txt矢印サイズ, "abc")
                                       d.btn戻る.PerformClick()
                                   End Sub)
        Call New frm面取り寸法設定().ShowDialog()
        Assert.That({gstu寸法.sng文字サイズ, gstu寸法.sng矢印サイズ}, [Is].EqualTo({4.5F, 3.0F}))

        WhenShown(Of frm引出線設定)(Sub(d)
                                     Put(d.txt文字オフセット, "2")
                                     d.cbo矢印種類.SelectedIndex = 3
                                     ' byt矢印種類 widens to Single in the array literal below, hence
                                     ' 3.0F. The -5 text size is expected to end as 1.0, not the
                                     ' 4.5 set by the previous dialog.
                                     Put(d.txt文字サイズ, "-5")
                                     d.btn戻る.PerformClick()
                                 End Sub)
        Call New frm引出線設定().ShowDialog()
        Assert.That({gstu寸法.sng文字オフセット, gstu寸法.byt矢印種類, gstu寸法.sng文字サイズ}, [Is].EqualTo({2.0F, 3.0F, 1.0F}))

        gstuバルーン = New バルーン With {.sng文字サイズ = 3, .sngバルーン半径 = 5, .sng矢印サイズ = 3}
        WhenShown(Of frmバルーン設定)(Sub(d)
                                      d.cboバルーン形状.SelectedIndex = 2
                                      Put(d.txtバルーン半径, "8")
                                      d.btn戻る.PerformClick()
                                  End Sub)
        Call New frmバルーン設定().ShowDialog()
        ' The shape's index 2 lands in bytバルーン形状, and the radius 8 is taken.
        Assert.That({gstuバルーン.bytバルーン形状, gstuバルーン.sngバルーン半径}, [Is].EqualTo({2.0F, 8.0F}))

        gstu仕上記号 = New 仕上記号 With {.sng文字サイズ = 3, .sng文字オフセット = 1, .sng記号サイズ = 5}
        WhenShown(Of frm仕上記号設定)(Sub(d)
                                      Put(d.txt記号サイズ, "7")
                                      Put(d.txt文字サイズ, "x")
                                      d.btn戻る.PerformClick()
                                  End Sub)
        Call New frm仕上記号設定().ShowDialog()
        ' x is refused and the text size keeps its 3, while 7 replaces the symbol size.
        Assert.That({gstu仕上記号.sng記号サイズ, gstu仕上記号.sng文字サイズ}, [Is].EqualTo({7.0F, 3.0F}))
        ' None of the refused entries above shows a message.
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub 仕上記号JIS01ミニの加工方法は出力表の番号で返る()
        Start()
        ' byt表記 24 indexes both output tables; the dialog's combo shows the code and its word
        ' joined by a colon.
        gstu仕上渡し = New 仕上渡し With {.bln使用 = True, .byt表記 = 24}
        Dim shown As String = Nothing
        WhenShown(Of frm仕上記号JIS01ミニ)(Sub(d)
                                          shown = d.cbo加工方法.Text
                                          d.cbo加工方法.SelectedIndex = d.cbo加工方法.FindString("L:")
                                          d.btn戻る.PerformClick()
                                      End Sub)
        Call New frm仕上記号JIS01ミニ().ShowDialog()
        Assert.That(shown, [Is].EqualTo(gstr仕上加工出力(24) & ":" & gstr仕上加工言葉出力(24)))
        ' Picking the entry that starts with L: stores its index, so the code table gives back L.
        Assert.That(gstr仕上加工出力(gstu仕上渡し.byt表記), [Is].EqualTo("L"))
        Assert.That(仕上文(gstu仕上渡し), Does.EndWith("L"))

        ' With the JIS'94 option the shaft screens open JIS94ミニ on the same value.
        gstuオプション.byt図面内仕上記号 = 1
        WhenShown(Of frm仕上記号JIS94ミニ)(Sub(d)
                                          shown = d.cbo加工方法.Text
                                          d.btn戻る.PerformClick()
                                      End Sub)
        Call New frm仕上記号JIS94ミニ().ShowDialog()
        ' The JIS94 dialog opens on the stored value, which is the L entry picked above.
        Assert.That(shown, Does.StartWith("L:"))
        ' And JIS70ミニ with the JIS'70 option: two triangles and G.
        gstuオプション.byt図面内仕上記号 = 2
        WhenShown(Of frm仕上記号JIS70ミニ)(Sub(d)
                                          d.cbo記号数.SelectedIndex = 1
                                          d.cbo表記.SelectedIndex = 2
                                          d.btn戻る.PerformClick()
                                      End Sub)
        Call New frm仕上記号JIS70ミニ().ShowDialog()
        ' 仕上文 joins the count of triangles and the letter with a plus sign.
        Assert.That(仕上文(gstu仕上渡し), [Is].EqualTo("2+G"))
    End Sub

    <Test>
    Public Sub 表面図柄はネジ切り溝切り穴開けを描く()
        Dim f = Screen(Of frm表面図柄)("btn表面図柄")
        f.rdo基準点1_1.Checked = True
        Put(f.txt長さ, "100") : Put(f.txt径, "40")
        f.chkボックス使用.Checked = True
        f.cbo図柄.SelectedIndex = 0
        f.cboネジ種類.SelectedIndex = 0
        f.cbo形状.SelectedIndex = 0
        f.rdoネジ傾き_1.Checked = True
        Put(f.txtリード, "20") : Put(f.txt条数, "2")
        Put(f.txt開先幅, "4") : Put(f.txt底幅, "2") : Put(f.txt深さ, "25")
        Click(f.btn基準点1)
        Click(f.btn作図)
        ' A depth of 25 on the 40 mm diameter is refused, and nothing is drawn.
        Assert.That(Messages, [Is].EqualTo({"深さが深過ぎます"}))
        Assert.That(CadLog(), Does.Not.Contain("_LINE"))
        ' With lead 20 and two strands, the strands start 10 apart. Each groove's 4 mm opening is
        ' measured across the slanted strand, so its edges lie 4 / cos θ = 4.1232 apart along x,
        ' where tan θ = 10 / 40; for example, 102.9384 and 107.0616 about 105.
        Put(f.txt深さ, "2")
        Click(f.btn作図)
        ' Two strands 10 apart, each crossing the 40 mm diameter in half the 20 mm lead.
        Assert.That(Lines(), Does.Contain("|_LINE|102.9384,120|112.9384,80||_LINE|107.0616,120|117.0616,80||").And.Contain("|_LINE|112.9384,120|122.9384,80||"))
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        ' The progress screen is closed once drawing ends.
        Assert.That(Opened(Of frm処理中)(), [Is].Null)

        ' Emptying the log file leaves only the next drawing's commands to match.
        File.WriteAllText(LogFile, "")
        f.cbo図柄.SelectedIndex = 1
        Put(f.txtピッチ, "20") : Put(f.txt開始距離, "10") : Put(f.txt列数, "3")
        Click(f.btn作図)
        ' Grooves start 10 in, at x 110, and repeat every 20 for 3 rows, the last at 150. The line
        ' from 109 to 111 at y 118 is the 2 mm bottom, 2 deep below the top line at 120. The line
        ' at x 150 reaches 5 past each side of the 40 mm outline.
        Assert.That(Lines(), Does.Contain("|_LINE|109,118|111,118||").And.Contain("|_LINE|150,125|150,75||"))

        File.WriteAllText(LogFile, "")
        f.cbo図柄.SelectedIndex = 2
        Put(f.txt中心半径, "5") : Put(f.txt条数, "4") : Put(f.txt開始角度, "0")
        Click(f.btn作図)
        ' At start angle 0, holes are drawn as circles of radius 2.5 centred on the axis at y 100,
        ' in the same rows as the grooves, at x 110 and 150 among them.
        Assert.That(Lines(), Does.Contain("|_CIRCLE|110,100|112.5,100|").And.Contain("|_CIRCLE|150,100|152.5,100|"))
        ' From 85°: the holes at 85° and 265° reach over the outline, their far arcs the mirror of those at 275° and 95°.
        File.WriteAllText(LogFile, "")
        Put(f.txt開始角度, "85")
        Click(f.btn作図)
        ' 119.9239 is 100 + 20 sin 85°, the hole's centre on the 20 mm radius.
        Assert.That(Lines(), Does.Contain("|_ELLIPSE|A|C|110,119.9239|112.5,119.9239|110,120.033|112.5,119.9239|111.7921,120|") _
            .And.Contain("|_ELLIPSE|A|C|110,80.0283|112.5,80.0283|110,80.0145|111.7921,80|108.2079,80|"))
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        Assert.That(Reopen(Of frm表面図柄)().cbo図柄.SelectedIndex, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub 表面図柄は処理中の中止で作図を止める()
        Dim f = Screen(Of frm表面図柄)("btn表面図柄")
        Put(f.txt長さ, "1000") : Put(f.txt径, "40")
        f.cbo図柄.SelectedIndex = 0
        f.cboネジ種類.SelectedIndex = 0
        f.rdoネジ傾き_1.Checked = True
        Put(f.txtリード, "10") : Put(f.txt条数, "1")
        Click(f.btn基準点1)
        ' The handler presses 中止 as soon as the progress screen shows. The outline's right end
        ' would be at x 1100 (100 + 1000).
        WhenShown(Of frm処理中)(Sub(d) d.btn中止.PerformClick())
        Click(f.btn作図)
        ' The outline, drawn after the last strand, never comes.
        Assert.That(CadLog(), Does.Not.Contain("1100,120"))
        ' The cancel leaves gblnキャンセル set, the progress screen gone and the form enabled again.
        Assert.That(gblnキャンセル, [Is].True)
        Assert.That(Opened(Of frm処理中)(), [Is].Null)
        Assert.That(f.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub スパイラルフィンは丸棒巻と削り出しを描く()
        Dim f = Screen(Of frmスパイラルフィン)("btnスパイラルフィン")
        f.rdo基準点1_1.Checked = True
        f.rdoフィン種別_2.Checked = True
        f.rdoフィン傾き_1.Checked = True
        Put(f.txt長さ, "200") : Put(f.txt内筒径, "40") : Put(f.txt外径, "30")
        Put(f.txt丸棒径, "4") : Put(f.txtリード, "20") : Put(f.txt条数, "1")
        Put(f.txt左フィン無し幅, "20") : Put(f.txt右フィン無し幅, "20")
        f.chk左穴使用.Checked = False : f.chk右穴使用.Checked = False
        Click(f.btn基準点1)
        Click(f.btn作図)
        ' An outer diameter of 30, below the 40 mm tube, is refused and nothing is drawn.
        Assert.That(Messages, [Is].EqualTo({"外径を内筒径より大きくして下さい"}))
        Assert.That(CadLog(), Does.Not.Contain("_LINE"))
        ' 60 gives fins reaching y 130 and 70, that is 100 ± 30.
        Put(f.txt外径, "60")
        Click(f.btn作図)
        ' Fins 20 apart (the lead), their edges crossing the 60 mm outer diameter.
        Assert.That(Lines(), Does.Contain("|_LINE|134.8057,130|141.1719,70||").And.Contain("|_LINE|154.8057,130|161.1719,70||"))
        ' Holes of 5 at 85° and 265°, 10 in from the left end. The one at 265° reaches past the lower bore line, so its
        ' arc ends there, 110 ± √(2.5² − (20·cos 265°)²) = 110 ± 1.7921, from where its edge meets the bore, 100 +
        ' 20·sin(265° + asin(2.5/20)) = 80.0145; its centre, 80.0283, and the 85° hole's far arc end, 120.0331, mirror
        ' about the axis what the holes at 95° and −85° give (119.9717, 79.967).
        File.WriteAllText(LogFile, "")
        f.chk左穴使用.Checked = True
        Put(f.txt左穴位置幅, "10") : Put(f.txt穴径, "5") : Put(f.txt穴開始角度, "85") : Put(f.txt穴条数, "2")
        Click(f.btn作図)
        ' The \1 back-reference makes the axis end share the centre's y, whatever that value is,
        ' before the value is checked as 80.0283.
        Dim hole = Text.RegularExpressions.Regex.Match(Lines(), "\|_ELLIPSE\|A\|C\|110,([\d.]+)\|112\.5,\1\|110,80\.0145\|111\.7921,80\|108\.2079,80\|")
        Assert.That(hole.Success, [Is].True, Lines())
        Assert.That(CDbl(hole.Groups(1).Value), [Is].EqualTo(80.0283))
        Assert.That(Lines(), Does.Contain("|_ELLIPSE|A|C|110,119.9239|112.5,119.9239|110,120.0331|112.5,119.9239|111.7921,120|"))

        File.WriteAllText(LogFile, "")
        ' Each bar's end arc is centred at y 122: the 20 mm tube radius plus the 2 mm bar radius,
        ' above the axis at 100.
        f.rdoフィン種別_1.Checked = True
        Click(f.btn作図)
        ' Bars of 4 mm round on the 40 mm tube: an arc at each end of each bar.
        Assert.That(Lines(), Does.Contain("|_ARC|C|136.8169,122|138.7963,122.2864|134.8375,121.7136|").And.Contain("|_ARC|C|156.8169,122|"))
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        Assert.That(Reopen(Of frmスパイラルフィン)().rdoフィン種別_1.Checked, [Is].True)
    End Sub

    <Test>
    Public Sub スパイラルフィンは処理中の中止で作図を止め画面を戻す()
        Dim f = Screen(Of frmスパイラルフィン)("btnスパイラルフィン")
        f.rdoフィン種別_1.Checked = True
        f.rdo基準点1_1.Checked = True
        f.rdoフィン傾き_1.Checked = True
        Put(f.txt長さ, "2000") : Put(f.txt内筒径, "40") : Put(f.txt丸棒径, "4") : Put(f.txtリード, "20") : Put(f.txt条数, "1")
        f.chk左穴使用.Checked = False : f.chk右穴使用.Checked = False
        Put(f.txt左フィン無し幅, "20") : Put(f.txt右フィン無し幅, "20")
        Click(f.btn基準点1)
        WhenShown(Of frm処理中)(Sub(d) d.btn中止.PerformClick())
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        ' x 2100 would be the right end (100 + 2000). Cancelling here gives no message at all.
        Assert.That(CadLog(), Does.Not.Contain("2100,"))
        Assert.That(gblnキャンセル, [Is].True)
        Assert.That(Opened(Of frm処理中)(), [Is].Null)
        Assert.That(f.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub 流水路は側面と断面と寸法と引出線を描く()
        Dim f = Screen(Of frm流水路)("btn流水路")
        f.cbo一括寸法.SelectedIndex = 0
        f.rdo基準点1_1.Checked = True
        Put(f.txt外径, "100") : Put(f.txtヤキバメ径, "100") : Put(f.txt底径, "80") : Put(f.txt内径, "60")
        Put(f.txt長さ, "200") : Put(f.txt開き幅, "30") : Put(f.txt横壁厚さ, "5")
        Put(f.txt穴径, "6") : Put(f.txt穴位置幅, "10") : Put(f.txt組数, "2")
        f.chk縦壁使用.Checked = True : Put(f.txt縦壁厚さ, "5")
        f.chk短縮表示.Checked = False
        f.chk寸法使用.Checked = True
        ' This dialog, opened by btn引出線, sets text size 4; the value is later found in TM_流水路 and
        ' in the log's _DIMTXT.
        WhenShown(Of frm引出線設定)(Sub(d)
                                     Put(d.txt文字サイズ, "4")
                                     d.btn戻る.PerformClick()
                                 End Sub)
        Click(f.btn引出線)
        Click(f.btn基準点1)
        Click(f.btn作図)
        ' A shrink-fit diameter equal to the outer one is refused.
        Assert.That(Messages, [Is].EqualTo({"外径をヤキバメ径より大きくして下さい"}))
        Assert.That(CadLog(), Does.Not.Contain("_LINE"))
        Put(f.txtヤキバメ径, "90")
        ' The unrolled height 90π = 282.7433 is centred on y 100, giving 241.3717 and −41.3717.
        ' The leader text 2-φ6キリ穴 joins the 組数 2 and the 穴径 6.
        Click(f.btn作図)
        ' The side view is the sleeve unrolled: π × 90 high, 200 long.
        Assert.That(Lines(), Does.Contain("|_LINE|230,241.3717|230,-41.3717||").And.Contain("|_DIMLINEAR|230,241.3717|430,241.3717|H|230,317.3717|") _
            .And.Contain("|_ARC|C|155,100|").And.Contain("|_DIMTXT|4|").And.Contain("|_LEADER|422.5981,216.8097|445.9808,230.3097||2-φ6キリ穴||"))
        Assert.That(Messages.Count, [Is].EqualTo(1), String.Join(",", Messages))
        Assert.That(CSng(Query("SELECT 引出線_文字サイズ FROM TM_流水路 WHERE 作図番号 = 1")), [Is].EqualTo(4.0F))
        Assert.That(Reopen(Of frm流水路)().txtヤキバメ径.Text, [Is].EqualTo("90"))
    End Sub

    <Test>
    Public Sub 一括寸法は新規コピー移動削除初期化で表を変える()
        Dim s = Screen(Of frm一括寸法)("btnオプション", "btn図形オプション", "btn一括寸法")
        ' 番号 > 0 counts the presets, and the initial set has three.
        Dim rows = Function() CInt(Query("SELECT COUNT(*) FROM TM_一括寸法 WHERE 番号 > 0"))
        Assert.That(rows(), [Is].EqualTo(3))
        Click(s.btn新規)
        Dim i = Opened(Of frm一括寸法入力)()
        Put(i.txt名称, "")
        Put(i.txt寸法_文字サイズ, "7")
        Click(i.btn戻る)
        ' The new preset takes 番号 4 and sits at gstu一括寸法(3), one below its 番号, with its empty name
        ' kept.
        Assert.That(CSng(Query("SELECT 寸法_文字サイズ FROM TM_一括寸法 WHERE 番号 = 4")), [Is].EqualTo(7.0F))
        Assert.That(gstu一括寸法(3).sng寸法_文字サイズ, [Is].EqualTo(7.0F))
        Assert.That(gstu一括寸法(3).str名称, [Is].EqualTo(""))

        s = Opened(Of frm一括寸法)()
        s.tdbg一括寸法.Row = 0
        Click(s.btnコピー)
        ' Copying the first row asks first, then adds a fifth preset.
        Assert.That(rows(), [Is].EqualTo(5))
        s.tdbg一括寸法.Row = 0
        Click(s.btn下移動)
        Click(s.btn戻る)
        ' Moving the first row down gives preset 1 the 順番 2.
        Assert.That(CInt(Query("SELECT 順番 FROM TM_一括寸法 WHERE 番号 = 1")), [Is].EqualTo(2))
        Click(Opened(Of frm図形オプション)().btn一括寸法)
        s = Opened(Of frm一括寸法)()
        ' The screens keep the preset's place in the list: deleting the first one (大, after the move)
        ' clears the screens on it and moves those after it up one place.
        Execute("UPDATE TM_寸法 SET 一括寸法 = 3 WHERE 作図番号 = 1")
        Execute("UPDATE TM_面取り寸法 SET 一括寸法 = 1 WHERE 作図番号 = 1")
        s.tdbg一括寸法.Row = 0
        Click(s.btn削除)
        Assert.That(rows(), [Is].EqualTo(4))
        ' The 面取り screen pointed at the deleted preset, so its stored 一括寸法 falls to 0.
        Assert.That(CInt(Query("SELECT 一括寸法 FROM TM_面取り寸法 WHERE 作図番号 = 1")), [Is].EqualTo(0))
        Click(s.btn戻る)
        Assert.That(Reopen(Of frm寸法)().cbo一括寸法.Text, [Is].EqualTo("小"))
        Click(Opened(Of frm図形オプション)().btn一括寸法)
        s = Opened(Of frm一括寸法)()
        Click(s.btn初期化)
        Assert.That(rows(), [Is].EqualTo(3))
        ' Only copy, delete and reset ask a question; new and move add no message.
        Assert.That(Messages, [Is].EqualTo({"1番一括寸法をコピーしますか？", "この行を削除しますか？", "初期化しますか？"}))
    End Sub

    ''' <summary>Types a text into a grid's blank line (the add-new row) in the given column, as the user does.</summary>
    Private Shared Sub TypeNewRow(grid As Control, col As Integer, text As String)
        ' The grid control holds a DataGridView, found as its first child of that type.
        Dim g = grid.Controls.OfType(Of DataGridView)().First()
        g.Focus()
        ' The last row is the blank add-new row.
        g.CurrentCell = g.Rows(g.Rows.Count - 1).Cells(col)
        ' BeginEdit(True) selects the cell's text, so setting EditingControl.Text replaces it.
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' Marking the cell dirty makes EndEdit commit the typed text into the new row.
        g.NotifyCurrentCellDirty(True)
        g.EndEdit()
        Pump()
    End Sub

    <Test>
    Public Sub 寸法前後文字は語を足し削除し初期化し寸法の一覧に出す()
        Dim s = Screen(Of frm寸法前後文字)("btnオプション", "btn図形オプション", "btn前後文字")
        ' Column 2 of the new row takes the word; after 戻る, the table holds φ then M by 順番.
        TypeNewRow(s.tdbg径寸法前文字, 2, "M")
        Click(s.btn戻る)
        Assert.That(Query("SELECT GROUP_CONCAT(文字) FROM (SELECT 文字 FROM TM_径寸法前文字 ORDER BY 順番)"), [Is].EqualTo("φ,M"))
        Dim f = Screen(Of frm寸法)("btn寸法関連", "btn寸法")
        f.cbo寸法種類.SelectedIndex = 0
        f.cbo寸法平面.SelectedIndex = 0
        ' With type and plane at 0, the prefix list offers the new M.
        Assert.That(f.cbo前文字.Items.Cast(Of Object).Select(Function(x) x.ToString()), Does.Contain("M"))

        s = Screen(Of frm寸法前後文字)("btnオプション", "btn図形オプション", "btn前後文字")
        s.tdbg径寸法前文字.Row = 0
        ' Row 0 is φ, so deleting it leaves M alone.
        Click(s.btn径寸法前文字削除)
        Click(s.btn戻る)
        Assert.That(Query("SELECT GROUP_CONCAT(文字) FROM TM_径寸法前文字"), [Is].EqualTo("M"))
        s = Screen(Of frm寸法前後文字)("btnオプション", "btn図形オプション", "btn前後文字")
        Click(s.btn初期化)
        Click(s.btn戻る)
        Assert.That(Query("SELECT GROUP_CONCAT(文字) FROM TM_径寸法前文字"), [Is].EqualTo("φ"))
        ' Messages starting with 試用期間 are left out of the comparison.
        Assert.That(Messages.Where(Function(m) Not m.StartsWith("試用期間")), [Is].EqualTo({"この行を削除しますか？", "初期化しますか？"}))
    End Sub

    ''' <summary>The same point twice in two-point mode: the check's message and nothing drawn.</summary>
    Private Shared Sub SamePoints(Of T As Form)(set2 As Action(Of T), ParamArray path As String())
        Fresh()
        Points("100,100")
        Dim f = Screen(Of T)(path)
        set2(f)
        ' Buttons are read through the form's properties of that name, public or not, unlike the
        ' underscore fields Screen uses.
        Dim b = Function(n As String) CType(GetType(T).GetProperty(n, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(f), Button)
        Click(b("btn基準点1")) : Click(b("btn基準点2"))
        Click(b("btn作図"))
        Assert.That(Messages, [Is].EqualTo({"基準点が同座標になっています"}))
        Assert.That(CadLog(), Does.Not.Contain("_LINE"))
    End Sub

    <Test>
    Public Sub 仕上記号JIS01は加工方法と粗さを付けて描く()
        Dim f = Screen(Of frm仕上記号JIS01)("btn仕上記号", "btnJIS01")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo使用点数.SelectedIndex = 0
        f.cbo基準点1.SelectedIndex = 0
        Put(f.txt角度, "0")
        f.cbo指示記号.SelectedIndex = 0
        f.cbo加工方法.SelectedIndex = 1
        f.cbo上パラメータ.SelectedIndex = 1
        Put(f.txt上数値, "1.6")
        Click(f.btn基準点1)
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        ' The legs rise at 60° from 100,100. Five up gives x 100 − 5 tan 30° = 97.1133, and ten up
        ' gives 105.7735, where the line turns flat. The bar joins the legs at y 105, and the
        ' texts sit 1 above and 1 below y 110.
        Assert.That(Lines(), Does.EndWith("|_LINE|100,100|97.1133,105||_LINE|100,100|105.7735,110|131.4235,110||_LINE|97.1133,105|102.8867,105||-MTEXT|105.7735,111|J|BL|R|0|H|6|105.7735,111|研磨||-MTEXT|105.7735,109|J|TL|R|0|H|6|105.7735,109|\Q15;Ra\Q0; 1.6||"))
        ' At 90° with 全周 the machining text stands past the circle (radius 5 / 3), as at 0°.
        File.WriteAllText(LogFile, "")
        f.chk全周面同一.Checked = True
        Put(f.txt角度, "90")
        Click(f.btn作図)
        ' The text's y of 107.4402 is 105.7735 plus the circle radius 5/3 = 1.6667.
        Assert.That(Lines(), Does.Contain("|_CIRCLE|90,105.7735|91.6667,105.7735|-MTEXT|89,107.4402|J|BL|R|90|H|6|89,107.4402|研磨||"))
        Assert.That(Reopen(Of frm仕上記号JIS01)().txt上数値.Text, [Is].EqualTo("1.6"))
        SamePoints(Of frm仕上記号JIS01)(Sub(g) g.cbo使用点数.SelectedIndex = 1, "btn仕上記号", "btnJIS01")
    End Sub

    <Test>
    Public Sub 仕上記号JIS94は上限値を付けて描く()
        Dim f = Screen(Of frm仕上記号JIS94)("btn仕上記号", "btnJIS94")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo使用点数.SelectedIndex = 0
        f.cbo基準点1.SelectedIndex = 0
        Put(f.txt角度, "0")
        f.cbo指示記号.SelectedIndex = 0
        f.cboRa表示.SelectedIndex = 1
        Put(f.txt上限値, "3.2")
        f.cbo加工方法.SelectedIndex = 1
        Click(f.btn基準点1)
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        ' 3.2 sits at the bar's right end, 102.8867 (100 + 5 tan 30°), 1 above y 105.
        Assert.That(Lines(), Does.Contain("|-MTEXT|102.8867,106|J|BR|R|0|H|6|102.8867,106|3.2||").And.Contain("|研磨||"))
        Assert.That(Reopen(Of frm仕上記号JIS94)().txt上限値.Text, [Is].EqualTo("3.2"))
        SamePoints(Of frm仕上記号JIS94)(Sub(g) g.cbo使用点数.SelectedIndex = 1, "btn仕上記号", "btnJIS94")
    End Sub

    <Test>
    Public Sub 仕上記号JIS70は三角記号を描く()
        Dim f = Screen(Of frm仕上記号JIS70)("btn仕上記号", "btnJIS70")
        f.cbo一括寸法.SelectedIndex = 0
        f.cbo使用点数.SelectedIndex = 0
        f.cbo基準点1.SelectedIndex = 0
        Put(f.txt角度, "0")
        f.cbo記号数.SelectedIndex = 2
        f.cbo表記.SelectedIndex = 2
        Click(f.btn基準点1)
        Click(f.btn作図)
        Assert.That(Messages, [Is].Empty)
        ' The triangle's base half-width of 2.8865 (108.6594 − 105.7729) is 5 tan 30° for a height
        ' of 5.
        Assert.That(Lines(), Does.Contain("|G||").And.Contain("|_LINE|105.7729,100|108.6594,105|102.8865,105|105.7729,100||"))
        Assert.That(Reopen(Of frm仕上記号JIS70)().cbo記号数.SelectedIndex, [Is].EqualTo(2))
        SamePoints(Of frm仕上記号JIS70)(Sub(g) g.cbo使用点数.SelectedIndex = 1, "btn仕上記号", "btnJIS70")
    End Sub
End Class
