' Drives a running CAD application from outside. It finds the CAD's windows by Win32 enumeration,
' sends commands as window messages, and polls the prompt and history text to see when each step
' is done. Enumeration callbacks report through module fields (mLthWnd, mstrCommand, mstrHistory,
' mblnZumen and the flags), which callers clear before a search and read after it, so searches
' must run one at a time. Command routines such as DXF変換, レイヤーチェック and 基準点指定 call 命令準備 to get a
' handle at an idle prompt, MSG送信 for each command, and 指定待ち to wait and fetch the history. They
' then call a parser such as 変数取得 or 座標取得.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices

Module basCAD処理

    '/****************************************************************/
    '/*                                                              */
    '/*  全てのバージョンのCAD処理                                     */
    '/*                                                              */
    '/****************************************************************/

    Private mblnCommand As Boolean
    ''' <summary>
    ''' Set True by EnumChildTexProc when the history text is captured into mstrHistory. 指定待ち clears
    ''' it, together with mstrHistory, before each history read.
    ''' </summary>
    Private mblnHistory As Boolean
    ''' <summary>
    ''' mstrCommand holds either the first 12 characters of a matched top-level title (from EnumProc
    ''' or DWGTVEnumProc) or the text of the command-line prompt (from EnumChildComProc).
    ''' mstrHistory holds the whole history text, which 指定待ち hands back and レイヤーチェック parses.
    ''' </summary>
    Private mstrCommand, mstrHistory As String
    ''' <summary>
    ''' Set True by ZumenOpen, kozumen or kozumenretu when their search matches. Only callers set it
    ''' back: they clear it before a search and test it after.
    ''' </summary>
    Private mblnZumen As Boolean
    ''' <summary>
    ''' File name of the drawing being opened, with extension and without folder, stored by 起動待ち.
    ''' kozumenretu matches it as a substring of child window titles.
    ''' </summary>
    Private mstrファイル名 As String
    ''' <summary>
    ''' Handle found by the last enumeration. EnumProc, EnumComProc and DWGTVEnumProc write 0 for
    ''' every window that does not match, so a search that ends without a match leaves 0 here.
    ''' kozumen writes it only on a match.
    ''' </summary>
    Private mLthWnd As Integer

    '**********************************************************************************
    '*　AutoCadのハンドル等を取得する
    '**********************************************************************************
    Private Function AutoCadLtトップハンドル取得(ByRef bln本体 As Boolean, ByRef strWinText As String) As Integer
        Dim intRet As Integer

        ' EnumWindows hands bln本体 to EnumProc as its lParam: True searches for the main window,
        ' False for the text window. The answer is read from mLthWnd and mstrCommand, not from the
        ' API's return value. strWinText receives the 12-character title prefix stored at the
        ' match.
        intRet = EnumWindows(AddressOf EnumProc, bln本体)
        strWinText = mstrCommand

        AutoCadLtトップハンドル取得 = mLthWnd
    End Function

    Private Function DWGTrueViewトップハンドル取得(ByRef bln本体 As Boolean, ByRef strWinText As String) As Integer
        Dim intRet As Integer

        ' Same pattern as AutoCadLtトップハンドル取得, but with DWGTVEnumProc, whose title tests differ.
        intRet = EnumWindows(AddressOf DWGTVEnumProc, bln本体)
        strWinText = mstrCommand

        DWGTrueViewトップハンドル取得 = mLthWnd
    End Function

    '**********************************************************************************
    '*　AutoCadLtコマンドウィンドウハンドル取得
    '**********************************************************************************
    Private Function AutoCadLtコマンドウィンドウ取得() As Integer
        ' Looks first for a top-level window titled as the command line; EnumComProc ignores the
        ' Boolean it receives. If none exists, the main window is checked instead, so the result
        ' is that command-line window, the main window, or 0.
        Dim del As EnumProcDelegate = AddressOf EnumComProc
        Dim intRet, hWnd As Integer
        Dim str As String
        Dim bln As Boolean
        Dim bytret As Byte

        bln = True
        intRet = EnumWindows(del, bln)
        ' 0 here only means that no top-level window carried a command-line title, so the main
        ' window is tried next.
        hWnd = mLthWnd
        'コマンドラインの取得に失敗したらAutoCadLtの状態を確認する
        If hWnd = 0 Then
            '取得
            str = ""
            bln = True
            hWnd = AutoCadLtトップハンドル取得(bln, str)
            '取得出来なかったらAutoCadLtが起動していないため起動を促す
            If hWnd = 0 Then
                ' 0 from the main-window search means no matching CAD window exists; hWnd stays 0
                ' and is returned as such.
                bytret = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "クララ")
            '言語版以外のAutoCadだったら終了
            ElseIf str = "AutoCAD LT -" Then
            Else
                '取得出来たら図面をオープンして通常状態にする
                mblnZumen = False
                ' mblnZumen is cleared just before so that only what 図面オープン finds on this main
                ' window counts. When the title prefix equals the literal tested on the ElseIf,
                ' this check is skipped and the main handle is returned unchanged.
                bln = 図面オープン(hWnd)
                'AutoCadLtの初期表示の図面がオープンしていない場合
                If mblnZumen = False Then
                    hWnd = 0
                    bytret = MsgBox("CAD をコマンド受付状態にして下さい", MsgBoxStyle.Information, "クララ")
                End If
            End If
        End If

        ' Callers treat 0 as "no usable window", and 指定待ち returns False at once on it.
        AutoCadLtコマンドウィンドウ取得 = hWnd
    End Function

    '**********************************************************************************
    '*　AutoCadLtにメッセージ送信
    '**********************************************************************************
    Sub MSG送信(ByVal hWnd As Integer, ByRef str送信文字 As String)
        Dim bln As Boolean
        Dim s As New SendMessageCDS

        ' The text goes through SendMessageCDS, then WM_NULL is posted to the same
        ' window. Neither result is checked, so sending to a closed window is not reported.
        s.SendMessage(hWnd, str送信文字)
        bln = CBool(PostMessage(hWnd, WM_NULL, 0, 0))
    End Sub

    '**********************************************************************************
    '*　DXF変換
    '**********************************************************************************
    Function DXF変換(ByVal strパス As String, _
                        ByVal strバージョン As String, _
                        ByVal str出力フォルダ As String, _
                        ByVal bln初回 As Boolean, _
                        ByVal bln最終回 As Boolean, _
                        ByRef blnFILEDIA As Boolean, _
                        ByRef blnISAVEBAK As Boolean, _
                        ByRef blnPROXYNOTICE As Boolean) As Boolean
        '【一時変数】
        Dim blnDXF出力フォルダ存在確認 As Boolean 'DXF出力先にDXFファイルが存在するか
        Dim blnDWG出力フォルダ存在確認 As Boolean 'DWG出力先にDWGファイルが存在するか
        Dim bytメッセージ As Byte 'メッセージボックス用
        Dim strDXF出力フォルダパス As String  'DXFの出力先のフォルダのパス
        Dim strData As String '計算や作図ツールと各CADとの受渡し用
        Dim hWnd As Long 'AutoCADLTまたはAutoCADのハンドル
        Dim blnRet As Boolean

        Dim strGet As String
        Dim byte指定待ち As Byte
        Dim blnTimeUp As Boolean

        ' Converts one drawing to DXF by remote control. It checks the path, opens the file with
        ' its associated program, and waits for the drawing and an idle prompt. On the first file
        ' of a batch it records FILEDIA, ISAVEBAK and PROXYNOTICE and sets them to 0, then it
        ' exports, saves over a temporary DWG and sends CLOSE. On the last file it first sets back
        ' the variables that were 1. The three ByRef flags carry the recorded values from the
        ' first call to the last, and every early Exit Function returns the default False.
        strGet = ""

        '対象ファイルのパスが無ければ処理を終了する
        If strパス = "" Then
            Result = MsgBox("ファイルを選択して下さい", MsgBoxStyle.Information, "DXF変換")
            DXF変換 = False
            Exit Function
        End If
        '対象ファイルが存在しなければ処理を終了する
        If File.Exists(strパス) = False Then
            Result = MsgBox(strパス & "が見つかりません", MsgBoxStyle.Information, "DXF変換")
            DXF変換 = False
            Exit Function
        End If
        '存在していれば続行する


        'DXF出力フォルダパスを作成する
        strDXF出力フォルダパス = str出力フォルダ & "\" & System.IO.Path.GetFileNameWithoutExtension(strパス) & ".DXF"
        '一時用DWGのパスを作成する
        '※[Application.StartupPath]でそのアプリケーションの格納して
        'あるフォルダーのパスを返すプロパティ
        Dim strDWG一時保存用 As String = Application.StartupPath & "\CADTMP.DWG"

        'ファイルが作成されているかどうかを調べる
        blnDXF出力フォルダ存在確認 = File.Exists(strDXF出力フォルダパス)
        ' Both checks happen before the CAD is asked to write anything, and later they decide
        ' whether a "Y" answer is sent. Example: output folder "C:\out" and source "D:\a\b.dwg"
        ' give "C:\out\b.DXF". The temporary DWG is always CADTMP.DWG in the application's startup
        ' folder.
        blnDWG出力フォルダ存在確認 = File.Exists(strDWG一時保存用)

        '対象ファイルを関連付けられたCADでオープンする処理
        Using prc As System.Diagnostics.Process = System.Diagnostics.Process.Start(strパス)
        End Using

        ' Process.Start opens the file with the program associated with its extension; the Using
        ' block only disposes the Process object. 起動待ち then waits, within the configured time, for
        ' the main window, its MDI client, and a child window whose title contains the file name.
        blnRet = 起動待ち(strパス)
        If blnRet = False Then
            Exit Function
        End If
        'AutoCadがコマンド受付可能な状態になるまで待つ
        '指定待ち
        strGet = ""
        ' blnTimeUp tells a prompt that never became idle (a timeout) apart from having no
        ' command-line window at all, and each case gets its own message.
        byte指定待ち = gcon指定待ち_処理待ちコマンド
        blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
        If blnRet = False Then
            If blnTimeUp = True Then
                bytメッセージ = MsgBox("CAD をコマンド受付状態にして下さい", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            Else
                bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            End If
        End If
        ' An extra pause of the configured processing time, plus DoEvents, comes before the first
        ' command is typed.
        Call SleepWait(gstuオプション.sng処理待ち時間)
        Application.DoEvents()

        ' 命令準備 rechecks that the prompt is idle and returns the main window handle, which receives
        ' every command below. 0 means the user has already been shown a message.
        hWnd = 命令準備()
        If hWnd = 0 Then
            Exit Function
        End If
        'FILEDIA、ISAVEBAK、PROXYNOTICEの値を取得する処理
        If bln初回 = True Then
            ' Each variable is set by sending its name and the value 0, each ended by CR. 指定待ち
            ' then returns the history, and 変数取得 takes the text between its last "<" and ">": the
            ' default the CAD showed before 0 was typed. Example: a history ending "<1>: 0" yields
            ' "1", so blnFILEDIA becomes True.
            strData = "_FILEDIA" & vbCr & _
            "0" & vbCr
            Call MSG送信(hWnd, strData)
            byte指定待ち = gcon指定待ち_処理待ちコマンド
            blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
            If blnRet = False Then
                If blnTimeUp = True Then
                    bytメッセージ = MsgBox("FILEDIAの設定が完了出来ません", MsgBoxStyle.Information, "DXF変換")
                    Exit Function
                Else
                    bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換")
                    Exit Function
                End If
            End If
            blnRet = 変数取得(strGet, strData)
            If blnRet = False Then
                bytメッセージ = MsgBox("変数を取得できません", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            End If
            ' Only the exact text "1" counts as on. Any other value leaves the flag False, and a
            ' False flag means that variable is not set back at the end.
            If strData = "1" Then
                blnFILEDIA = True
            Else
                blnFILEDIA = False
            End If

            ' Same send, wait and read exchange for ISAVEBAK.
            strData = "_ISAVEBAK" & vbCr & _
            "0" & vbCr
            Call MSG送信(hWnd, strData)
            byte指定待ち = gcon指定待ち_処理待ちコマンド
            blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
            If blnRet = False Then
                If blnTimeUp = True Then
                    bytメッセージ = MsgBox("ISAVEBAKの設定が完了出来ません", MsgBoxStyle.Information, "DXF変換")
                    Exit Function
                Else
                    bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換")
                    Exit Function
                End If
            End If
            blnRet = 変数取得(strGet, strData)
            If blnRet = False Then
                bytメッセージ = MsgBox("変数を取得できません", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            End If
            If strData = "1" Then
                blnISAVEBAK = True
            Else
                blnISAVEBAK = False
            End If

            ' Same send, wait and read exchange for PROXYNOTICE.
            strData = "_PROXYNOTICE" & vbCr & _
            "0" & vbCr
            Call MSG送信(hWnd, strData)
            byte指定待ち = gcon指定待ち_処理待ちコマンド
            blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
            If blnRet = False Then
                If blnTimeUp = True Then
                    bytメッセージ = MsgBox("PROXYNOTICEの設定が完了出来ません", MsgBoxStyle.Information, "DXF変換")
                    Exit Function
                Else
                    bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換")
                    Exit Function
                End If
            End If
            blnRet = 変数取得(strGet, strData)
            If blnRet = False Then
                bytメッセージ = MsgBox("変数を取得できません", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            End If
            If strData = "1" Then
                blnPROXYNOTICE = True
            Else
                blnPROXYNOTICE = False
            End If
        End If

        'DXF出力処理
        strData = "_DXFOUT" & vbCr & _
                    strDXF出力フォルダパス & vbCr
        ' The DXF path follows DXFOUT in the same send. The version option and strバージョン go in the
        ' next send, with no wait in between.
        Call MSG送信(hWnd, strData)

        'バージョン選択処理
        strData = "V" & vbCr & _
                    strバージョン & vbCr
        Call MSG送信(hWnd, strData)


        'フォーマット選択処理
        byte指定待ち = gcon指定待ち_確認_DXF出力
        ' Waits for the confirm state that the constant selects; a timeout here is reported to the
        ' user as an unusable DXF version.
        blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
        If blnRet = False Then
            If blnTimeUp = True Then
                bytメッセージ = MsgBox("指定不可能なDXFバージョンです", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            Else
                bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換")
                Exit Function
            End If
        End If
        ' A lone CR, sent only after that wait succeeded.
        strData = vbCr
        Call MSG送信(hWnd, strData)

        '対象ファイルと同名のDXFが存在する場合上書き保存する
        If blnDXF出力フォルダ存在確認 = True Then
            ' "Y" is sent only because the DXF existed when checked before opening; the sequence
            ' assumes the CAD asks about replacing at exactly this point.
            strData = "Y" & vbCr
            Call MSG送信(hWnd, strData)
        End If

        ' SAVEAS is followed by an empty answer and then the temporary path, so the drawing is
        ' saved as CADTMP.DWG rather than under its own name. A "Y" follows only if that file
        ' existed beforehand.
        strData = "SAVEAS" & vbCr & _
                  vbCr
        Call MSG送信(hWnd, strData)

        strData = strDWG一時保存用 & vbCr
        Call MSG送信(hWnd, strData)

        '一時保存ファイルがある場合上書きする
        If blnDWG出力フォルダ存在確認 = True Then
            strData = "Y" & vbCr
            Call MSG送信(hWnd, strData)
        End If


        ' Restoring happens only on the last file of a batch, and only for variables recorded as
        ' 1; a variable that was already 0 stays 0.
        If bln最終回 = True Then
            If blnFILEDIA = True Then
                strData = "_FILEDIA" & vbCr & _
                "1" & vbCr
                Call MSG送信(hWnd, strData)
            End If

            If blnISAVEBAK = True Then
                strData = "_ISAVEBAK" & vbCr & _
                "1" & vbCr
                Call MSG送信(hWnd, strData)
            End If

            If blnPROXYNOTICE = True Then
                strData = "_PROXYNOTICE" & vbCr & _
                "1" & vbCr
                Call MSG送信(hWnd, strData)
            End If

        End If

        ' CLOSE is sent without waiting for it to finish, so True means every command was sent,
        ' not that the DXF was written.
        strData = "CLOSE" & vbCr
        Call MSG送信(hWnd, strData)

        DXF変換 = True
    End Function

    '**********************************************************************************
    '*　DWG変換
    '**********************************************************************************
    Function DWG変換(ByVal strパス As String, _
                        ByVal strバージョン As String, _
                        ByVal str出力フォルダ As String, _
                        ByVal bln初回 As Boolean, _
                        ByVal bln最終回 As Boolean, _
                        ByRef blnFILEDIA As Boolean, _
                        ByRef blnISAVEBAK As Boolean, _
                        ByRef blnPROXYNOTICE As Boolean) As Boolean
        '【一時変数】
        Dim blnDWG出力フォルダ存在確認 As Boolean 'DWG出力先にDWGファイルが存在するか
        Dim bytメッセージ As Byte 'メッセージボックス用
        Dim str出力DWGパス As String   '最終的に残るDWGファイルのパス
        Dim strData As String '計算や作図ツールと各CADとの受渡し用
        Dim hWnd As Long 'AutoCADまたはDWGTrueViewのハンドル
        Dim blnRet As Boolean

        Dim strGet As String
        Dim byte指定待ち As Byte
        Dim blnTimeUp As Boolean

        ' Same sequence as DXF変換 except for the export step: here SAVEAS writes the drawing in the
        ' chosen version straight to the output path, and no temporary file is used. Early exits
        ' return False.
        strGet = ""

        '対象ファイルのパスが無ければ処理を終了する
        If strパス = "" Then
            Result = MsgBox("ファイルを選択して下さい", MsgBoxStyle.Information, "DWG記録")
            DWG変換 = False
            Exit Function
        End If
        '対象ファイルが存在しなければ処理を終了する
        If File.Exists(strパス) = False Then
            Result = MsgBox(strパス & "が見つかりません", MsgBoxStyle.Information, "DWG記録")
            DWG変換 = False
            Exit Function
        End If
        '存在していれば続行する

        'DWG出力パスを作成する
        str出力DWGパス = System.IO.Path.GetFileNameWithoutExtension(strパス) & ".DWG"
        ' An empty folder leaves a bare file name; for example, "D:\a\b.dxf" gives "b.DWG".
        ' File.Exists then resolves that name against this process's current directory.
        If str出力フォルダ <> "" Then
            str出力DWGパス = str出力フォルダ & "\" & str出力DWGパス
        End If

        'ファイルが作成されているかどうかを調べる
        blnDWG出力フォルダ存在確認 = File.Exists(str出力DWGパス)

        '対象ファイルを関連付けられたCADでオープンする処理
        Using prc As System.Diagnostics.Process = System.Diagnostics.Process.Start(strパス)
        End Using

        ' Same three-stage wait as in DXF変換: main window, MDI client, then a child titled with the
        ' file name.
        blnRet = 起動待ち(strパス)
        If blnRet = False Then
            Exit Function
        End If
        'AutoCadがコマンド受付可能な状態になるまで待つ
        '指定待ち
        strGet = ""
        byte指定待ち = gcon指定待ち_処理待ちコマンド
        blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
        If blnRet = False Then
            If blnTimeUp = True Then
                bytメッセージ = MsgBox("CAD をコマンド受付状態にして下さい", MsgBoxStyle.Information, "DXF変換")
            Else
                bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DXF変換")
            End If
            Exit Function
        End If

        ' Pause and message pumping before the first command, as in DXF変換.
        Call SleepWait(gstuオプション.sng処理待ち時間)
        Application.DoEvents()

        hWnd = 命令準備()
        If hWnd = 0 Then
            Exit Function
        End If
        'FILEDIA、ISAVEBAK、PROXYNOTICEの値を取得する処理
        If bln初回 = True Then
            ' As in DXF変換: send the variable with 0, wait, and read its earlier value from between
            ' the last "<" and ">" of the history. Each failure here sets False explicitly, which
            ' gives the same result as the default.
            strData = "_FILEDIA" & vbCr & _
            "0" & vbCr
            Call MSG送信(hWnd, strData)
            byte指定待ち = gcon指定待ち_処理待ちコマンド
            blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
            If blnRet = False Then
                If blnTimeUp = True Then
                    bytメッセージ = MsgBox("FILEDIAの設定が完了出来ません", MsgBoxStyle.Information, "DWG記録")
                Else
                    bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DWG記録")
                End If
                DWG変換 = False
                Exit Function
            End If
            blnRet = 変数取得(strGet, strData)
            If blnRet = False Then
                bytメッセージ = MsgBox("変数を取得できません", MsgBoxStyle.Information, "DWG記録")
                DWG変換 = False
                Exit Function
            End If
            If strData = "1" Then
                blnFILEDIA = True
            Else
                blnFILEDIA = False
            End If

            strData = "_ISAVEBAK" & vbCr & _
            "0" & vbCr
            Call MSG送信(hWnd, strData)
            byte指定待ち = gcon指定待ち_処理待ちコマンド
            blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
            If blnRet = False Then
                If blnTimeUp = True Then
                    bytメッセージ = MsgBox("ISAVEBAKの設定が完了出来ません", MsgBoxStyle.Information, "DWG記録")
                Else
                    bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DWG記録")
                End If
                DWG変換 = False
                Exit Function
            End If
            blnRet = 変数取得(strGet, strData)
            If blnRet = False Then
                bytメッセージ = MsgBox("変数を取得できません", MsgBoxStyle.Information, "DWG記録")
                DWG変換 = False
                Exit Function
            End If
            If strData = "1" Then
                blnISAVEBAK = True
            Else
                blnISAVEBAK = False
            End If

            strData = "_PROXYNOTICE" & vbCr & _
            "0" & vbCr
            Call MSG送信(hWnd, strData)
            byte指定待ち = gcon指定待ち_処理待ちコマンド
            blnRet = 指定待ち(byte指定待ち, strGet, blnTimeUp)
            If blnRet = False Then
                If blnTimeUp = True Then
                    bytメッセージ = MsgBox("PROXYNOTICEの設定が完了出来ません", MsgBoxStyle.Information, "DWG記録")
                Else
                    bytメッセージ = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "DWG記録")
                End If
                DWG変換 = False
                Exit Function
            End If
            blnRet = 変数取得(strGet, strData)
            If blnRet = False Then
                bytメッセージ = MsgBox("変数を取得できません", MsgBoxStyle.Information, "DWG記録")
                DWG変換 = False
                Exit Function
            End If
            If strData = "1" Then
                blnPROXYNOTICE = True
            Else
                blnPROXYNOTICE = False
            End If
        End If

        '指定バージョンで保存する処理
        strData = "SAVEAS" & vbCr & _
                    strバージョン & vbCr & _
                    str出力DWGパス & vbCr
        ' The version answer and the output path go in the same send as SAVEAS, with no wait
        ' between the answers.
        Call MSG送信(hWnd, strData)

        '対象ファイルと同名のDWGが存在する場合上書き保存する
        If blnDWG出力フォルダ存在確認 = True Then
            ' "Y" is sent only because the DWG existed before the file was opened.
            strData = "Y" & vbCr
            Call MSG送信(hWnd, strData)
        End If


        ' On the last file, variables recorded as 1 are set back to 1; those recorded as 0 stay 0.
        If bln最終回 = True Then
            If blnFILEDIA = True Then
                strData = "_FILEDIA" & vbCr & _
                "1" & vbCr
                Call MSG送信(hWnd, strData)
            End If

            If blnISAVEBAK = True Then
                strData = "_ISAVEBAK" & vbCr & _
                "1" & vbCr
                Call MSG送信(hWnd, strData)
            End If

            If blnPROXYNOTICE = True Then
                strData = "_PROXYNOTICE" & vbCr & _
                "1" & vbCr
                Call MSG送信(hWnd, strData)
            End If
        End If

        ' Sent without waiting, so True means the commands were sent.
        strData = "CLOSE" & vbCr
        Call MSG送信(hWnd, strData)
        DWG変換 = True
    End Function

    ''' <summary>
    ''' Decides whether the CAD is version 2007 or later by typing SETVAR VERSION and reading the
    ''' quoted value from the history. Returns True whenever bln2007以降 was set, including the
    ''' guesses made on timeout or cancel. Returns False when there is no command window or the
    ''' quotes are missing.
    ''' </summary>
    Function CADバージョン確認(ByVal hWnd As Integer, _
                                ByRef bln2007以降 As Boolean) As Boolean
        ' バージョン確認処理
        Dim int整数, int左位置, int右位置 As Integer
        Dim bytret As Byte
        Dim strコマンド As String
        Dim blnRet As Boolean
        Dim blnTimeUp As Boolean
        Dim byte指定待ち As Byte

        Const VERSION = "VERSION = "
        Const CANCEL = "*ｷｬﾝｾﾙ*"

        ' Starts from the current global value; the timeout and cancel branches below return its
        ' opposite.
        bln2007以降 = gbln2007以降

        'SETVARコマンドでシステム変数の確認
        'コマンドウィンドウに「setvar」の文字列を打ち込み
        'バージョンを取得
        strコマンド = "SETVAR" & vbCr & _
                        "VERSION" & vbCr

        Call MSG送信(hWnd, strコマンド)

        byte指定待ち = gcon指定待ち_確認_コマンド
        ' strコマンド is reused here to receive the history text.
        blnRet = 指定待ち(byte指定待ち, strコマンド, blnTimeUp)
        If blnRet = False Then
            If blnTimeUp = True Then
                ' On timeout the answer becomes the opposite of gbln2007以降, Chr(27), the Escape
                ' character, is sent to the window, and True is returned.
                If gbln2007以降 = True Then
                    bln2007以降 = False
                Else
                    bln2007以降 = True
                End If
                Call MSG送信(hWnd, Chr(27))
                CADバージョン確認 = True
            Else
                bytret = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "バージョン確認")
                CADバージョン確認 = False
            End If
            Exit Function
        End If

        ' InStrRev finds the last occurrences, so the newest output decides, and
        ' CompareMethod.Text makes the search case-insensitive. A missing "VERSION = ", or a
        ' half-width cancel marker after it, is treated as a cancelled command and gives the
        ' opposite of gbln2007以降.
        int右位置 = InStrRev(strコマンド, VERSION, , CompareMethod.Text)
        int左位置 = InStrRev(strコマンド, CANCEL, , CompareMethod.Text)
        'バージョンが見つからない場合または見つけた場所がキャンセルの場所より前の場合
        If int右位置 = 0 Or int右位置 < int左位置 Then
            'AutoCadltがコマンドキャンセルされた状態である
            If gbln2007以降 = True Then
                bln2007以降 = False
            Else
                bln2007以降 = True
            End If
            CADバージョン確認 = True
            Exit Function
        Else
            '引用符から引用符までの値を取り出します

            int左位置 = InStr(int右位置, strコマンド, Chr(34), CompareMethod.Text)
            ' The value is expected in double quotes (Chr(34)) after "VERSION = "; without an
            ' opening quote there is nothing to read.
            If int左位置 = 0 Then
                CADバージョン確認 = False
                Exit Function
            End If

            ' The closing quote is searched for from just past the opening one. Example: in
            ' "VERSION = "2007"" the opening quote is at 11 and the closing one at 16, so Mid(…,
            ' 12, 4) gives "2007" and CInt gives 2007. Text that is not a number makes CInt throw.
            int右位置 = InStr(int左位置 + 1, strコマンド, Chr(34), CompareMethod.Text)
            If int右位置 = 0 Then
                CADバージョン確認 = False
                Exit Function
            End If
            'バージョンを表わす2つの引用符を検知
            int整数 = CInt(Mid(strコマンド, int左位置 + 1, int右位置 - int左位置 - 1))
        End If


        ' Example: 2006 gives False; 2007 or more gives True.
        If int整数 < 2007 Then
            bln2007以降 = False
        Else
            bln2007以降 = True
        End If

        CADバージョン確認 = True

    End Function

    '**********************************************************************************
    '*　コマンドウィンドウにコマンドを送信する為の下拵え
    '**********************************************************************************
    Function 命令準備() As Integer
        'AutoCadltトップハンドル取得
        Dim str As String
        Dim bln As Boolean
        Dim hTop, hCom As Integer
        Dim bytret As Byte
        Dim blnZumen As Boolean

        ' Returns the main window handle only when the command line shows an idle prompt. In every
        ' other case it shows a message and returns 0; Exit Function leaves the default.
        blnZumen = False
        str = ""
        bln = True
        ' True selects the main window rather than the text window, and str receives its
        ' 12-character title prefix.
        hTop = AutoCadLtトップハンドル取得(bln, str)

        If hTop = 0 Then
            bytret = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "クララ")
            Exit Function
        ElseIf str = "AutoCAD LT -" Then
            '言語版以外の場合はそのまま続行する
            blnZumen = True
        Else
            ' When the prefix equals the ElseIf literal, the drawing check is skipped. Other
            ' titles must show a drawing, so mblnZumen is cleared and only what 図面オープン reports for
            ' this window counts.
            mblnZumen = False
            bln = 図面オープン(hTop)
            If mblnZumen = True Then
                blnZumen = True
            End If
        End If

        If blnZumen Then
            blnZumen = False
            'コマンドラインのハンドルを取得
            hCom = AutoCadLtコマンドウィンドウ取得()
            'コマンドラインの文章の取得を行う
            mblnCommand = False
            mstrCommand = ""
            bln = EnumChildComW(hCom)

            If (mblnCommand = True) Then
                ' Three idle prompts are accepted: half-width text with a trailing space,
                ' full-width text with a trailing space, and full-width text followed by a NUL
                ' character.
                If ((mstrCommand = "ｺﾏﾝﾄﾞ: ") Or (mstrCommand = "コマンド: ") Or mstrCommand = "コマンド:" & Chr(0)) Then
                    blnZumen = True
                End If
            End If
        End If

        ' hTop is set to 0 here so that a window that was found but is busy still reads as a
        ' failure.
        If blnZumen = False Then
            bytret = MsgBox("CAD をコマンド受付状態にして下さい", MsgBoxStyle.Information, "クララ")
            hTop = 0
        End If
        命令準備 = hTop
    End Function
    '**********************************************************************************
    '*　DWGトップウィンドウハンドル取得
    '**********************************************************************************
    Function DWG命令準備() As Integer
        Dim str As String
        Dim bln, blnZumen As Boolean
        Dim hTop As Integer
        Dim bytret As Byte

        ' Like 命令準備, but it searches with DWGTVEnumProc and only requires a drawing window; the
        ' prompt text is not checked.
        blnZumen = False
        str = ""
        bln = True
        hTop = DWGTrueViewトップハンドル取得(bln, str)

        If hTop = 0 Then
            bytret = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "クララ")
            Exit Function
        Else
            mblnZumen = False
            bln = 図面オープン(hTop)
            If mblnZumen = True Then
                blnZumen = True
            End If
        End If

        ' 0 is returned when 図面オープン did not set mblnZumen.
        If blnZumen = False Then
            bytret = MsgBox("CAD をコマンド受付状態にして下さい", MsgBoxStyle.Information, "クララ")
            DWG命令準備 = 0
            Exit Function
        End If
        DWG命令準備 = hTop
    End Function

    '**********************************************************************************
    '*　必要なレイヤーが存在するか調べる
    '**********************************************************************************
    Function レイヤーチェック(ByRef bln図形レイヤー As Boolean, ByRef bln基準レイヤー As Boolean, _
                                ByRef bln短縮レイヤー As Boolean, ByRef bln図面内部レイヤー As Boolean, _
                                ByRef bln寸法レイヤー As Boolean) As Boolean
        ' Each ByRef flag says whether that layer is required; the flags are read and never
        ' changed. The function lists the drawing's layers through the history text. It returns
        ' False, with a message, for the first required layer whose configured name in gstuオプション
        ' is absent.
        Dim bln図形線 As Boolean
        Dim bln基準線 As Boolean
        Dim bln短縮線 As Boolean
        Dim bln図面内部線 As Boolean
        Dim bln寸法線 As Boolean

        Dim i, length, int数 As Integer
        Dim bytret As Byte
        Dim strコマンド As String
        Dim blnRet As Boolean
        Dim blnTimeUp As Boolean
        Dim byte指定待ち As Byte
        ' Room for 256 layers, indices 0 to 255, at first; the arrays grow when more are read.
        Dim str名前(255) As String
        Dim str状態(255) As String
        Dim hWnd As Integer


        '初期化
        hWnd = 命令準備()
        If hWnd = 0 Then
            レイヤーチェック = False
            Exit Function
        End If

        ' -LAYER, ? and four CRs go in one send; the listing they produce ends up in the history
        ' that 指定待ち returns below.
        strコマンド = "-LAYER" & vbCr & _
                            "?" & vbCr & vbCr & vbCr & vbCr
        Call MSG送信(hWnd, strコマンド)

        strコマンド = "GRAPHSCR" & vbCr
        Call MSG送信(hWnd, strコマンド)

        ' Code 0 waits for an idle prompt, using the designated wait time.
        byte指定待ち = 0

        ' Any failure, a timeout included, gets the same message.
        blnRet = 指定待ち(byte指定待ち, strコマンド, blnTimeUp)
        If blnRet = False Then
            bytret = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "クララ")
            レイヤーチェック = False
            Exit Function
        End If
        'ヒストリーからレイヤー一覧を取得する処理
        strコマンド = mstrHistory
        ' mstrHistory is the same text 指定待ち returned, and the listing starts after the last
        ' "<*>:". Right keeps Len - (length + 4) characters, which drops the marker and one more
        ' character. Example: for "ab<*>: x", length is 3 and Len is 8, so only "x" remains.
        length = InStrRev(strコマンド, "<*>:", , CompareMethod.Text)
        If length = 0 Then
            レイヤーチェック = False
            Exit Function
        End If
        strコマンド = Right(strコマンド, Len(strコマンド) - (length + 4))
        i = 0
        length = InStr(1, strコマンド, Chr(34), CompareMethod.Text)
        ' Each layer is read as two quoted fields, name then state. Example: for "A" "B", the
        ' quote at 1 is cut off, leaving A" "B", and the quote at 2 ends the name "A". The quote
        ' at 4 opens the state; cutting leaves B", whose quote at 2 ends the state "B", and i
        ' becomes 1.
        Do While (length <> 0)
            'Right関数は文字列の右側から取って数を返す
            strコマンド = Right(strコマンド, Len(strコマンド) - length)
            length = InStr(1, strコマンド, Chr(34), CompareMethod.Text)
            If length = 0 Then
                レイヤーチェック = False
                Exit Function
            End If
            ' Beyond the first 256 entries, the arrays grow one slot at a time.
            If i > UBound(str名前) Then
                ReDim Preserve str名前(i)
                ReDim Preserve str状態(i)
            End If
            str名前(i) = Left(strコマンド, length - 1)

            length = InStr(length + 1, strコマンド, Chr(34), CompareMethod.Text)
            ' A name with no following quote fails the whole parse if it is the first name.
            ' Otherwise the loop ends, and because i was not incremented, the name just stored at
            ' index i is not counted.
            If length = 0 Then
                If i = 0 Then
                    レイヤーチェック = False
                    Exit Function
                Else
                    Exit Do
                End If
            End If

            strコマンド = Right(strコマンド, Len(strコマンド) - length)
            length = InStr(1, strコマンド, Chr(34), CompareMethod.Text)
            'レイヤー状態の値を取り出します
            If length = 0 Then
                レイヤーチェック = False
                Exit Function
            End If
            str状態(i) = Left(strコマンド, length - 1)
            i = i + 1

            ' Looks for the opening quote of the next name; 0 ends the loop with i pairs stored.
            length = InStr(length + 1, strコマンド, Chr(34), CompareMethod.Text)
        Loop

        bln図形線 = False
        bln基準線 = False
        bln短縮線 = False
        bln図面内部線 = False
        bln寸法線 = False

        ' Each pass covers indices 0 to i - 1 only and stops at the first exact match; there is
        ' one pass per configured name.
        For int数 = 0 To i - 1
            If str名前(int数) = gstuオプション.str図形線レイヤー名 Then
                bln図形線 = True
                Exit For
            End If
        Next int数

        For int数 = 0 To i - 1
            If str名前(int数) = gstuオプション.str基準線レイヤー名 Then
                bln基準線 = True
                Exit For
            End If
        Next int数

        For int数 = 0 To i - 1
            If str名前(int数) = gstuオプション.str短縮線レイヤー名 Then
                bln短縮線 = True
                Exit For
            End If
        Next int数

        For int数 = 0 To i - 1
            If str名前(int数) = gstuオプション.str図面内部線レイヤー名 Then
                bln図面内部線 = True
                Exit For
            End If
        Next int数

        For int数 = 0 To i - 1
            If str名前(int数) = gstuオプション.str寸法線レイヤー名 Then
                bln寸法線 = True
                Exit For
            End If
        Next int数

        ' Checks run in a fixed order and stop at the first layer that is required but missing, so
        ' only one message is shown even when several layers are missing.
        If bln図形レイヤー = True And bln図形線 = False Then
            レイヤーチェック = False
            bytret = MsgBox("図形レイヤーがありません", MsgBoxStyle.Information, "クララ")
            Exit Function
        End If

        If bln基準レイヤー = True And bln基準線 = False Then
            レイヤーチェック = False
            bytret = MsgBox("基準線レイヤーがありません", MsgBoxStyle.Information, "クララ")
            Exit Function
        End If

        If bln短縮レイヤー = True And bln短縮線 = False Then
            レイヤーチェック = False
            bytret = MsgBox("短縮線レイヤーがありません", MsgBoxStyle.Information, "クララ")
            Exit Function
        End If

        If bln図面内部レイヤー = True And bln図面内部線 = False Then
            レイヤーチェック = False
            bytret = MsgBox("図面内部線レイヤーがありません", MsgBoxStyle.Information, "クララ")
            Exit Function
        End If

        If bln寸法レイヤー = True And bln寸法線 = False Then
            レイヤーチェック = False
            bytret = MsgBox("寸法レイヤーがありません", MsgBoxStyle.Information, "クララ")
            Exit Function
        End If


        レイヤーチェック = True
    End Function

    '**********************************************************************************
    '*　オープンされているウィンドウがMDIであるか調べる
    '**********************************************************************************
    Function ZumenOpen(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        'ウィンドウが開かれているか確認するためのもの
        'CAD始動時に開かれているMDIであるか調べる
        Dim lngRet As Short
        Dim str As String

        ' Callback for child-window enumeration, where returning False stops the enumeration. The
        ' first child whose class name starts with MDIClient sets mblnZumen; its handle is not
        ' kept.
        str = Space(50)
        'クラスネームは1バイトの空間が必要である
        lngRet = GetClassName(hWnd, str, 51)

        If Left(str, 9) = "MDIClient" Then
            mblnZumen = True
            ZumenOpen = False
            Exit Function
        End If

        ZumenOpen = True

    End Function

    '**********************************************************************************
    '*　コマンドウィンドウに入力できるようにする
    '**********************************************************************************
    Function kozumen(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        'MDIClientのハンドルを取得する
        Dim lngRet As Short
        Dim str As String

        ' Same test as ZumenOpen, but the matching handle is also stored in mLthWnd, which 起動待ち
        ' reads once mblnZumen turns True. Children that do not match leave mLthWnd untouched.
        str = Space(50)
        'クラスネームは1バイトの空間が必要である
        lngRet = GetClassName(hWnd, str, 51)

        If Left(str, 9) = "MDIClient" Then
            mblnZumen = True

            mLthWnd = hWnd
            kozumen = False

        Else
            kozumen = True
        End If

    End Function
    '**********************************************************************************
    '*　AutoCadLtの表示
    '**********************************************************************************
    Sub AutoCadLt表示(ByVal hWnd As Integer)
        Dim blnRet As Boolean

        blnRet = IsIcon(hWnd)
        If blnRet Then
            blnRet = ShowW(hWnd, SW_RESTORE)
        End If

        ' HWND_TOP with SWP_NOSIZE Or SWP_NOMOVE only brings the window to the front; a minimized
        ' window is restored first.
        blnRet = CBool(SetWindowPos(hWnd, HWND_TOP, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE))

    End Sub

    '**********************************************************************************
    '*　CADTOOLの表示
    '**********************************************************************************
    Sub CadTool表示(ByVal hWnd As Integer)
        'CadToolの表示
        Dim blnRet As Boolean

        ' Same restore-then-raise steps as AutoCadLt表示; 基準点指定 uses it with its form's handle.
        blnRet = IsIcon(hWnd)
        If blnRet Then
            blnRet = ShowW(hWnd, SW_RESTORE)
        End If

        blnRet = CBool(SetWindowPos(hWnd, HWND_TOP, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE))
    End Sub
    '**********************************************************************************
    '*　特定のウィンドウのハンドルを獲得するために列挙するコールバック関数
    '**********************************************************************************
    Private Function EnumProc(ByVal hWnd As Integer, ByRef lParam As Boolean) As Boolean
        Dim lngRet As Short
        Dim bln対象 As Boolean
        Dim lngLength As Integer
        Dim str As String

        ' The buffer is one character longer than the title so that the terminating NUL fits; a
        ' window without a title gives an empty string and cannot match.
        lngLength = GetWindowTextLength(hWnd)
        str = Space(lngLength)
        lngRet = GetWindowText(hWnd, str, lngLength + 1)

        bln対象 = False
        ' With lParam True, a title starting with the tested prefix matches unless it continues
        ' with the text-window marker, in half- or full-width form. The marker is checked at 12
        ' characters for the longer prefix and at 9 for the shorter one. With lParam False, only
        ' titles carrying that marker match.
        If Left(str, 7) = "AutoCAD" Then
            '本体検索時
            If lParam = True Then
                If Left(str, 10) = "AutoCAD LT" Then
                    'テキストウィンドウでないか
                    If Left(str, 12) <> "AutoCAD LT ﾃ" Then
                        If Left(str, 12) <> "AutoCAD LT テ" Then
                            bln対象 = True
                        End If
                    End If
                Else
                    'テキストウィンドウでないか
                    If Left(str, 9) <> "AutoCAD ﾃ" Then
                        If Left(str, 9) <> "AutoCAD テ" Then
                            bln対象 = True

                        End If
                    End If

                End If
            '本体検索時以外
            Else
                'テキストウィンドウ
                If Left(str, 12) = "AutoCAD LT ﾃ" Or _
                    Left(str, 12) = "AutoCAD LT テ" Or _
                    Left(str, 9) = "AutoCAD ﾃ" Or _
                    Left(str, 9) = "AutoCAD テ" Then
                    bln対象 = True
                End If
            End If

        End If
        If bln対象 Then '対象だったら
            'ウィンドウのテキストを格納

            mLthWnd = hWnd
            ' Only the first 12 characters are kept, and callers compare this prefix against a
            ' literal.
            mstrCommand = Left(str, 12)
            EnumProc = False
        Else
            ' Every window that does not match writes 0, so a search that finds nothing ends with
            ' mLthWnd = 0. True continues the enumeration; False stops it at the first match.
            mLthWnd = 0
            EnumProc = True
        End If

    End Function

    '**********************************************************************************
    '*　特定のウィンドウのハンドルを獲得するために列挙するコールバック関数
    '**********************************************************************************
    Private Function EnumComProc(ByVal hWnd As Integer, ByRef lParam As Boolean) As Boolean
        Dim lngRet As Short
        Dim bln対象 As Boolean
        Dim lngLength As Integer
        Dim str As String

        lngLength = GetWindowTextLength(hWnd)
        str = Space(lngLength)
        lngRet = GetWindowText(hWnd, str, lngLength + 1)

        bln対象 = False

        ' Accepts either of two command-line title prefixes, one half-width and one full-width; 19
        ' and 8 are the lengths of those two literals.
        If Left(str, 19) = "AutoCAD - ｺﾏﾝﾄﾞ ﾗｲﾝ" Or Left(str, 8) = "コマンド ライン" Then
            bln対象 = True
        End If

        If bln対象 Then '対象だったら
            ' As in EnumProc, mLthWnd is 0 after a search with no match.
            mLthWnd = hWnd
            EnumComProc = False
        Else
            mLthWnd = 0
            EnumComProc = True
        End If

    End Function

    '**********************************************************************************
    '*　特定のウィンドウのハンドルを獲得するために列挙するコールバック関数
    '**********************************************************************************
    Private Function DWGTVEnumProc(ByVal hWnd As Integer, ByRef lParam As Boolean) As Boolean
        Dim lngRet As Short
        Dim bln対象 As Boolean
        Dim lngLength As Integer
        Dim str As String

        lngLength = GetWindowTextLength(hWnd)
        str = Space(lngLength)
        lngRet = GetWindowText(hWnd, str, lngLength + 1)

        bln対象 = False
        ' Same scheme as EnumProc, with one 12-character prefix and a 14-character text-window
        ' marker. lParam True excludes the text window; False selects only it.
        If Left(str, 12) = "DWG TrueView" Then
            '本体検索時
            If lParam = True Then
                If Left(str, 14) <> "DWG TrueView テ" Then
                    bln対象 = True
                End If
                '本体検索時以外
            Else
                If Left(str, 14) = "DWG TrueView テ" Then
                    bln対象 = True
                End If
            End If
        End If
        If bln対象 Then '対象だったら
            'ウィンドウのテキストを格納

            mLthWnd = hWnd
            mstrCommand = Left(str, 12)
            DWGTVEnumProc = False
        Else
            mLthWnd = 0
            DWGTVEnumProc = True
        End If

    End Function

    '**********************************************************************************
    '*　特定のウィンドウの子ウィンドウのコマンドラインテキストを読み込む為に列挙する
    '*コールバック関数
    '**********************************************************************************
    Function EnumChildComProc(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        Dim l As Integer
        Dim lngRet As Short
        Dim lngLength As Integer
        Dim str As String
        '子ウィンドウのテキスト取得
        lngLength = GetWindowTextLength(hWnd)
        str = Space(lngLength)
        lngRet = GetWindowText(hWnd, str, lngLength + 1)

        ' The child is recognised by a fixed 9-character title prefix. WM_GETTEXTLENGTH sizes the
        ' buffer, and WM_GETTEXT, given one extra character for the NUL, fills it.
        If Left(str, 9) = "Headlands" Then

            '"Headlands"という子ウィンドウのテキストを取得する
            lngLength = SendMessage(hWnd, WM_GETTEXTLENGTH, 0, 0)
            str = Space(lngLength)
            ' The child's content, not its title, becomes the prompt text. Enumeration stops at the
            ' first "Headlands" child.
            l = SendMessageString(hWnd, WM_GETTEXT, lngLength + 1, str)
            mstrCommand = str
            mblnCommand = True
            EnumChildComProc = False
        Else
            EnumChildComProc = True
        End If

    End Function

    '**********************************************************************************
    '*　特定のウィンドウの子ウィンドウのヒストリーテキストを読み込む為に列挙する
    '*コールバック関数
    '**********************************************************************************
    Function EnumChildTexProc(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        Dim l As Integer
        Dim lngRet As Short
        Dim lngLength As Integer
        Dim str As String
        '子ウィンドウのテキスト取得
        lngLength = GetWindowTextLength(hWnd)
        str = Space(lngLength)
        lngRet = GetWindowText(hWnd, str, lngLength + 1)

        ' Same as EnumChildComProc, but for the history child, recognised by an 8-character
        ' prefix. Its whole content becomes mstrHistory, so callers search it backwards for the
        ' newest output.
        If Left(str, 8) = "MountTam" Then

            '"MountTam"という子ウィンドウのテキストを取得する
            lngLength = SendMessage(hWnd, WM_GETTEXTLENGTH, 0, 0)
            str = Space(lngLength)
            l = SendMessageString(hWnd, WM_GETTEXT, lngLength + 1, str)
            mstrHistory = str
            mblnHistory = True
            EnumChildTexProc = False
        Else
            EnumChildTexProc = True
        End If

    End Function

    '**********************************************************************************
    '*　開かれているMDIを検索する
    '**********************************************************************************
    Function kozumenretu(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        'MDIがあればコマンドは使用できる状態にある（AutoCadltの起動時を除く）
        Dim lngRet As Short
        Dim lngLength As Integer
        Dim str As String
        '子ウィンドウのテキスト取得
        lngLength = GetWindowTextLength(hWnd)
        str = Space(lngLength)
        lngRet = GetWindowText(hWnd, str, lngLength + 1)

        '存在するMDIのキャプションが,CADTOOLが開こうとしているMDIと等しいか
        If str.Contains(mstrファイル名) Then
            mblnZumen = True
            kozumenretu = False
            Exit Function
        End If

        kozumenretu = True
    End Function

    '**********************************************************************************
    '*　CAD起動待ち処理
    '**********************************************************************************
    Function 起動待ち(ByRef strファイルパス As String) As Boolean

        Dim lngAutoCadTopHandle As Integer
        Dim bln As Boolean
        Dim bytret As Byte
        Dim sngStartTime As Single
        Dim strアクティブウィンドウ As String
        Dim sng制限時間 As Single

        Dim strファイル名 As String

        ' Only the name and extension are matched against window titles. Three polling phases
        ' follow (main window, MDI client, then a child titled with the file name), each limited
        ' to sng指定待ち時間 seconds from its own start. Example: with a limit of 30 started when Timer
        ' reads 100, the phase gives up once Timer reaches 130.
        strファイル名 = System.IO.Path.GetFileName(strファイルパス)

        sng制限時間 = gstuオプション.sng指定待ち時間

        Call SleepWait(0)
        Application.DoEvents()

        sngStartTime = CSng(Microsoft.VisualBasic.DateAndTime.Timer)
        'sng制限時間を超えるまであるいは、Applicationが起動するまで繰り返す
        Do
            'AutoCadltのトップウィンドウが表示されるまで待つ
            strアクティブウィンドウ = ""

            ' True asks for the main window, and the loop ends as soon as a handle is found.
            lngAutoCadTopHandle = AutoCadLtトップハンドル取得(True, strアクティブウィンドウ)
            If lngAutoCadTopHandle <> 0 Then
                Exit Do
            End If
            If (Microsoft.VisualBasic.DateAndTime.Timer >= sngStartTime + sng制限時間) Then
                bytret = MsgBox("時間切れです", MsgBoxStyle.Information, "起動")
                Return False
            End If
            ' DoEvents processes this program's pending UI messages between polls.
            Call SleepWait(0)
            Application.DoEvents()
        Loop

        ' From here the search runs under the main window. mblnZumen is cleared so that only a
        ' client found by 子図面 counts; on success, lngAutoCadTopHandle is replaced by the client
        ' handle held in mLthWnd.
        mblnZumen = False
        'メインウィンドウが開いている状態を確認する
        sngStartTime = CSng(Microsoft.VisualBasic.DateAndTime.Timer)
        'sng制限時間を超えるまであるいは、MDIClientが表示されるまで繰り返す
        Do
            'MDIClientが表示されるまで待つ
            If (Microsoft.VisualBasic.DateAndTime.Timer >= sngStartTime + sng制限時間) Then
                bytret = MsgBox("時間切れです", MsgBoxStyle.Information, "起動")
                起動待ち = False
                Exit Function
            End If

            bln = 子図面(lngAutoCadTopHandle)
            If mblnZumen = True Then
                lngAutoCadTopHandle = mLthWnd
                Exit Do
            End If
            Call SleepWait(0)
            Application.DoEvents()
        Loop

        '子ウィンドウの状況を把握するために必要な子ウィンドウのキャプションを格納する
        mstrファイル名 = strファイル名

        'AutoCadltのMDIの表示を確認
        mblnZumen = False
        ' Phase three searches under the MDI client handle, with mstrファイル名 already stored just
        ' above and mblnZumen cleared first.
        sngStartTime = CSng(Microsoft.VisualBasic.DateAndTime.Timer)

        'sng制限時間を超えるまであるいは、AutoCadltのMDIが表示されるまで繰り返す
        Do
            '起動したファイルが開け、表示されるのを確認するまで待つ
            If (Microsoft.VisualBasic.DateAndTime.Timer >= sngStartTime + sng制限時間) Then
                bytret = MsgBox("時間切れです", MsgBoxStyle.Information, "起動")
                起動待ち = False
                Exit Function
            End If

            bln = 子図面列挙(lngAutoCadTopHandle)
            If mblnZumen = True Then
                Exit Do
            End If
            Call SleepWait(0)
            Application.DoEvents()
        Loop

        '起動終了
        起動待ち = True
    End Function

    '**********************************************************************************
    '*　コマンド入力可能な状態になったのか調べる
    '**********************************************************************************
    Function 指定待ち(ByRef byt指定待ち As Byte, ByRef strヒストリー As String, _
    ByRef bln時間切れ As Boolean) As Boolean
        Dim hCom As Integer
        Dim bln As Boolean
        Dim sngStartTime As Single
        Dim sng制限時間 As Single
        Dim strコマンド As String
        Dim blnコマンドラインＯＫ As Boolean

        ' The code chooses both the time limit and which prompt counts as success. Codes 0, 1 and
        ' 2 wait sng指定待ち時間, 11 waits sng処理待ち時間, and every other code waits sng反応待ち時間.
        Select Case byt指定待ち
            Case 0, 1, 2
                sng制限時間 = gstuオプション.sng指定待ち時間
            Case 11
                sng制限時間 = gstuオプション.sng処理待ち時間
            Case Else
                sng制限時間 = gstuオプション.sng反応待ち時間
        End Select

        strコマンド = ""

        'コマンドラインのウィンドウが入力可能な状態に表示されるまで待つ
        hCom = AutoCadLtコマンドウィンドウ取得()

        blnコマンドラインＯＫ = False
        bln時間切れ = False

        ' Without a command window the function returns False at once, with bln時間切れ False and
        ' strヒストリー left unchanged; callers show the not-running message for this case.
        If hCom = 0 Then
            Return False
        End If

        'sng制限時間を超えるまであるいは、AutoCadltがコマンド受付状態になっているまで繰り返す
        sngStartTime = CSng(Microsoft.VisualBasic.DateAndTime.Timer)

        Do
            'コマンドウィンドウにコマンドが反映されるまでまつ
            If (Microsoft.VisualBasic.DateAndTime.Timer >= sngStartTime + sng制限時間) Then
                bln時間切れ = True
                Exit Do
            End If
            mstrCommand = ""
            mblnCommand = False

            ' Each pass clears both prompt fields and reads the prompt afresh.
            bln = EnumChildComW(hCom)

            ' If the prompt child is not found, the loop ends at once rather than by timeout, and
            ' the result is False.
            If mblnCommand = False Then

                Exit Do

            End If

            ' An idle prompt ends the wait for every code, but it counts as success only for 0, 5
            ' and 11. For the prompt-specific codes it ends the wait with False.
            If ((mstrCommand = "ｺﾏﾝﾄﾞ: ") Or (mstrCommand = "コマンド: ") Or mstrCommand = "コマンド:" & Chr(0)) Then
                Select Case byt指定待ち
                    '指定待ち
                    Case 0, 5
                        blnコマンドラインＯＫ = True
                    '処理待ち
                    Case 11
                        blnコマンドラインＯＫ = True
                End Select
                Exit Do
            End If

            ' Codes 1 to 4 and 6 to 10 succeed when the prompt begins with the expected text,
            ' where Mid(…, 1, n) takes its first n characters. Codes 4 and 8 each accept two
            ' spellings. Any other text means polling continues.
            If mstrCommand <> "" Then
                Select Case byt指定待ち
                    '“寸法線の位置を指定してください: ”
                    Case 1
                        If Mid(mstrCommand, 1, 9) = "寸法線の位置を指定" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“円弧寸法線の位置を指定してください: ”
                    Case 2
                        If Mid(mstrCommand, 1, 11) = "円弧寸法線の位置を指定" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“2 本目の線を選択: ”
                    Case 3
                        If Mid(mstrCommand, 1, 9) = "2 本目の線を選択" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“2 つ目のオブジェクトを選択:”
                    Case 4
                        If Mid(mstrCommand, 1, 16) = "2 つ目のｵﾌﾞｼﾞｪｸﾄを選択" Or Mid(mstrCommand, 1, 14) = "2 つ目のオブジェクトを選択" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“縦書きの場合，長さ精度を 1 してください: ”
                    Case 6
                        If Mid(mstrCommand, 1, 3) = "縦書き" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“精度として小数点以下の桁数を入力してください: ”
                    Case 7
                        If Mid(mstrCommand, 1, 13) = "精度として小数点以下の桁数" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“用紙サイズを入力してください: ”
                    '(ACAD2005だと"用紙ｻｲｽﾞを入力してください: ")
                    Case 8
                        If Mid(mstrCommand, 1, 8) = "用紙サイズを入力" Or Mid(mstrCommand, 1, 9) = "用紙ｻｲｽﾞを入力" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“用紙単位を入力してください: ”
                    Case 9
                        If Mid(mstrCommand, 1, 7) = "用紙単位を入力" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If
                    '“印刷を続けますか [はい(Y)/いいえ(N)] <いいえ>: ”
                    Case 10
                        If Mid(mstrCommand, 1, 8) = "印刷を続けますか" Then
                            blnコマンドラインＯＫ = True
                            Exit Do
                        End If

                End Select
            End If

            ' Pause and pump messages before the next poll.
            Call SleepWait(0)
            Application.DoEvents()
        Loop

        ' History is read after any exit except a timeout. False passed to AutoCadLtトップハンドル取得
        ' selects the text window, whose history child is then read into mstrHistory.
        If bln時間切れ = False Then
            'ヒストリーの中はコマンドに表示されたものをすべてもってきてしまうため
            'ｺﾏﾝﾄﾞが入力可能な状態になったらヒストリーがアップデートされたとみて
            'ヒストリーを取得する

            strコマンド = ""

            hCom = AutoCadLtトップハンドル取得(False, strコマンド)

            If hCom <> 0 Then
                mblnHistory = False
                mstrHistory = ""
                bln = EnumChildTexW(hCom)
            End If
        End If
        ' After a timeout mstrHistory was not refreshed, so strヒストリー receives whatever an earlier
        ' read left there. The result is True only when the expected prompt was seen.
        strヒストリー = mstrHistory
        指定待ち = blnコマンドラインＯＫ

    End Function

    '**********************************************************************************
    '*　基準点をID取得する
    '**********************************************************************************
    Sub 基準点指定(ByRef obj As System.Windows.Forms.Form, ByRef byt点番号 As Byte)
        ' Asks the CAD for a point with the ID command and stores its X and Y in one of four
        ' global pairs, chosen by byt点番号 from 1 to 4. It then brings the form obj back to the
        ' front.
        Dim bytret As Byte
        Dim strコマンド As String
        Dim bln座標取得 As Boolean
        Dim blnRet As Boolean
        Dim blnTimeUp As Boolean
        Dim byte指定待ち As Byte
        Dim hWnd As Integer
        Dim b2007以降 As Boolean

        '初期化
        hWnd = 命令準備()
        If hWnd = 0 Then
            Exit Sub
        End If
        AutoCadLt表示(hWnd)

        ' gbln2007以降 is settled before the ID command, either by automatic detection through
        ' CADバージョン確認 or by a fixed option value. Any option not listed here means 2007 or later.
        Select Case gstuオプション.bytCADバージョン
            Case gconCADバージョン確認_自動判定
                blnRet = CADバージョン確認(hWnd, b2007以降)
                If blnRet = False Then
                    Exit Sub
                End If
                gbln2007以降 = b2007以降
            Case gconCADバージョン確認_2007未満
                gbln2007以降 = False
            Case Else
                gbln2007以降 = True
        End Select

        'ID取得コマンドを発行
        strコマンド = "ID" & vbCr
        Call MSG送信(hWnd, strコマンド)
        ' Waits with gcon指定待ち_座標; strコマンド then holds the history text that 座標取得 parses.
        byte指定待ち = gcon指定待ち_座標
        blnRet = 指定待ち(byte指定待ち, strコマンド, blnTimeUp)
        If blnRet = False Then
            If blnTimeUp = True Then
                bytret = MsgBox("基準点を取得できません", MsgBoxStyle.Information, "基準点指定")
                Exit Sub
            Else
                bytret = MsgBox("AutoCAD か AutoCADLT を起動して下さい", MsgBoxStyle.Information, "基準点指定")
                Exit Sub
            End If
        End If

        ' Values outside 1 to 4 store nothing and leave bln座標取得 False, so the tool window is not
        ' brought back.
        Select Case byt点番号
            Case 1
                bln座標取得 = 座標取得(strコマンド, gsng基準点1X, gsng基準点1Y)
            Case 2
                bln座標取得 = 座標取得(strコマンド, gsng基準点2X, gsng基準点2Y)
            Case 3
                bln座標取得 = 座標取得(strコマンド, gsng基準点3X, gsng基準点3Y)
            Case 4
                bln座標取得 = 座標取得(strコマンド, gsng基準点4X, gsng基準点4Y)
        End Select
        If bln座標取得 = True Then
            CadTool表示(obj.Handle.ToInt32)
        End If
        ' CADバージョン記録 runs after any point attempt that got this far, whether or not coordinates
        ' were read; the early exits above skip it.
        Call CADバージョン記録()
    End Sub

    '**********************************************************************************
    '*　円弧指定
    '**********************************************************************************
    Function オブジェクト指定(ByRef byt種類 As Byte) As Boolean
        Dim bytret As Byte
        Dim str指定方法 As String
        Dim blnRet As Boolean
        Dim blnTimeUp As Boolean
        Dim hWnd As Integer
        Dim byte指定待ち As Byte

        ' Sends a radius, diameter or angular dimension command chosen by byt種類; any value other
        ' than radius or diameter sends the angular one. Returns True once 指定待ち reports the prompt
        ' it waits for.
        hWnd = 命令準備()
        If hWnd = 0 Then
            Exit Function
        End If

        AutoCadLt表示(hWnd)

        '指定方法によって選択オブジェクトを設定
        Select Case byt種類
            Case gconオブジェクト指定_半径
                str指定方法 = "_DIMRADIUS" & vbCr
            Case gconオブジェクト指定_直径
                str指定方法 = "_DIMDIAMETER" & vbCr
            Case Else
                str指定方法 = "_DIMANGULAR" & vbCr
        End Select

        Call MSG送信(hWnd, str指定方法)
        '寸法線の位置を指定するコマンドラインが出るまでまつ
        If byt種類 = gconオブジェクト指定_角度 Then
            ' Only gconオブジェクト指定_角度 selects gcon指定待ち_角度; every other value waits with gcon指定待ち_径.
            byte指定待ち = gcon指定待ち_角度
            blnRet = 指定待ち(byte指定待ち, str指定方法, blnTimeUp)
        Else
            byte指定待ち = gcon指定待ち_径
            blnRet = 指定待ち(byte指定待ち, str指定方法, blnTimeUp)
        End If

        ' A failure without a timeout shows no message here; both kinds of failure return False.
        If blnRet = False Then
            If blnTimeUp = True Then
                If byt種類 = gconオブジェクト指定_角度 Then
                    bytret = MsgBox("円弧、円、線分を取得できません", MsgBoxStyle.Information, "基準点指定")
                Else
                    bytret = MsgBox("円弧または円を取得できません", MsgBoxStyle.Information, "基準点指定")
                End If
            End If
            オブジェクト指定 = False
        Else
            オブジェクト指定 = True
        End If


    End Function

    '**********************************************************************************
    '*　反応確認
    '**********************************************************************************
    Function 反応確認(ByRef byt反応確認 As Byte) As Boolean
        Dim strコマンド As String
        Dim bytret As Byte
        Dim blnRet As Boolean
        Dim blnTimeUp As Boolean
        Dim byte指定待ち As Byte

        ' Maps the reaction code to a wait code. A value that matches no Case leaves byte指定待ち at
        ' 0, which waits for an idle prompt.
        Select Case byt反応確認
            Case gcon反応確認_面取り終了, gcon反応確認_スタイル終了
                byte指定待ち = gcon指定待ち_確認_コマンド
            Case gcon反応確認_2本目線
                byte指定待ち = gcon指定待ち_確認_2本目線
            Case gcon反応確認_2つ目オブジェクト
                byte指定待ち = gcon指定待ち_確認_2つ目オブジェクト
            Case gcon反応確認_縦書き
                byte指定待ち = gcon指定待ち_確認_縦書き
        End Select
        strコマンド = ""
        blnRet = 指定待ち(byte指定待ち, strコマンド, blnTimeUp)
        If blnRet = False Then
            If blnTimeUp = True Then
                ' Only the second-line, second-object and chamfer-end codes have a timeout
                ' message; the others fail silently. A missing window never gets a message here.
                Select Case byt反応確認
                    Case gcon反応確認_2本目線, gcon反応確認_2つ目オブジェクト
                        bytret = MsgBox("１点目の線分を取得できません", MsgBoxStyle.Information, "基準点指定")
                    Case gcon反応確認_面取り終了
                        bytret = MsgBox("２点目の線分を取得できません", MsgBoxStyle.Information, "基準点指定")
                End Select
            End If
            反応確認 = False
        Else
            反応確認 = True
        End If


    End Function

    '**********************************************************************************
    '*　文字列から座標を取得する
    '**********************************************************************************
    Function 座標取得(ByRef str文字列 As String, _
                            ByRef sngX As Single, _
                            ByRef sngY As Single) As Boolean
        '文字数ベースで位置を求める
        Dim intX, intY, intZ, ichr As Integer
        Dim str As String

        ' Works on the newest point report. LastIndexOf finds the last point marker and the last
        ' half-width cancel marker (-1 when absent), and a cancel after the point, or no point at
        ' all, returns False.
        str = str文字列

        '点を指定: がある場所をICHRに返す
        ichr = str.LastIndexOf("点を指定:  X = ")

        'ｷｬﾝｾﾙがある場所をintYに返す
        intY = str.LastIndexOf("*ｷｬﾝｾﾙ*")

        '点を指定: が無いかｷｬﾝｾﾙの場所より前にある場合は終了
        If ichr = -1 Or ichr < intY Then
            座標取得 = False
            Exit Function
        End If


        ' From here the text starts at the point marker, so the "X = " found next is the one
        ' inside that marker.
        str = str.Substring(ichr)


        '"X = "、"Y = "、"Z = "の位置を探しその間の値を取り出す
        intX = str.IndexOf("X = ")
        'X = の存在する場所が無ければ終了
        If intX = -1 Then
            座標取得 = False
            Exit Function
        End If
        intY = str.IndexOf("Y = ")
        'Y = の存在する場所が無ければ終了
        If intY = -1 Then
            座標取得 = False
            Exit Function
        End If
        intZ = str.IndexOf("Z = ")
        'Z = の存在する場所が無ければ終了
        If intZ = -1 Then
            座標取得 = False
            Exit Function
        End If
        ' Each value runs from just after its label to the start of the next label. Example:
        ' "点を指定:  X = 10.5  Y = 20  Z = 0" gives "10.5  " for X and "20  " for Y. Z is only
        ' located to bound Y. CSng throws if the text is not a number.
        sngX = CSng(str.Substring(intX + 4, intY - (intX + 4)))
        sngY = CSng(str.Substring(intY + 4, intZ - (intY + 4)))
        座標取得 = True
    End Function

    '**********************************************************************************
    '*　文字列からパラメーターを取り出す
    '**********************************************************************************
    Function 変数取得(ByRef str文字列 As String, ByRef str変数 As String) As Boolean
        '文字数ベースで位置を求める
        Dim int左位置 As Integer
        Dim int右位置 As Integer

        '"<"がある場所をint左位置に返す

        int左位置 = str文字列.LastIndexOf("<")

        ' Takes the text between the last "<" and the last ">"; for example, "... <1>: 0" gives
        ' "1". Either character missing returns False. If the last ">" comes before the last "<",
        ' the negative length makes Substring throw.
        If int左位置 = -1 Then
            変数取得 = False
            Exit Function
        End If

        '">"がある場所をint右位置に返す
        int右位置 = str文字列.LastIndexOf(">")

        If int右位置 = -1 Then
            変数取得 = False
            Exit Function
        End If

        str変数 = str文字列.Substring(int左位置 + 1, int右位置 - (int左位置 + 1))

        変数取得 = True
    End Function


    '**********************************************************************************
    '*　出力デバイス一覧を取得
    '**********************************************************************************
    Function 出力デバイス取得(ByRef str文字列 As String, ByRef str出力デバイス As String()) As Boolean
        '出力デバイス一覧を取得する

        Dim bln継続 As Boolean
        Dim byt個数 As Byte
        Dim intPos1 As Integer
        Dim intPos2 As Integer
        Dim str一時 As String
        Dim strLine As String
        Dim strArray(0) As String

        ' Collects, in order, every double-quoted string after the last "使用可能な印刷" marker into
        ' str出力デバイス. Example: text after the marker reading "A" x "B" gives {"A", "B"}.
        strLine = str文字列
        '"使用可能な印刷"がある場所をintPos1に返す
        intPos1 = strLine.LastIndexOf("使用可能な印刷")

        If intPos1 = -1 Then
            出力デバイス取得 = False
            Exit Function
        End If

        strLine = strLine.Substring(intPos1)

        bln継続 = False
        byt個数 = 0
        While (bln継続 = False)
            '"が存在する場所を検索
            intPos1 = strLine.IndexOf(Chr(34))
            ' No further quote ends the loop. With no quoted value at all, the result is still
            ' True, holding the starting one-element array whose element is Nothing.
            If intPos1 = -1 Then
                bln継続 = True
            Else
                ' Cuts past the opening quote, and the next quote closes the value. Without a
                ' closing quote, intPos2 is -1 and Substring throws.
                strLine = strLine.Substring(intPos1 + 1)
                '"が存在する場所を検索
                intPos2 = strLine.IndexOf(Chr(34))
                '値を切りだし
                str一時 = strLine.Substring(0, intPos2)
                strLine = strLine.Substring(intPos2 + 1)

                '配列の追加処理
                ReDim Preserve strArray(byt個数)
                ' ReDim Preserve grows the array to byt個数 + 1 slots before each store.
                strArray(byt個数) = str一時

                byt個数 += 1
            End If
        End While

        '成功
        str出力デバイス = strArray
        出力デバイス取得 = True
    End Function


    '**********************************************************************************
    '*　用紙サイズ一覧を取得
    '**********************************************************************************
    Function 用紙サイズ取得(ByRef str文字列 As String, ByRef str用紙サイズ As String()) As Boolean
        ' 用紙サイズ一覧を取得

        Dim bln継続 As Boolean
        Dim byt個数 As Byte
        Dim intPos1 As Integer
        Dim intPos2 As Integer
        Dim str一時 As String
        Dim strLine As String
        Dim strArray(0) As String

        ' Same parsing as 出力デバイス取得, started at the last "使用可能な用紙" marker; the same empty-result
        ' and unclosed-quote behaviour applies.
        strLine = str文字列
        '"使用可能な用紙"がある場所をintPos1に返す
        intPos1 = strLine.LastIndexOf("使用可能な用紙")

        If intPos1 = -1 Then
            用紙サイズ取得 = False
            Exit Function
        End If

        strLine = strLine.Substring(intPos1)

        bln継続 = False
        byt個数 = 0
        While (bln継続 = False)
            '"が存在する場所を検索
            intPos1 = strLine.IndexOf(Chr(34))
            If intPos1 = -1 Then
                bln継続 = True
            Else
                strLine = strLine.Substring(intPos1 + 1)
                '"が存在する場所を検索
                intPos2 = strLine.IndexOf(Chr(34))
                '値を切りだし
                str一時 = strLine.Substring(0, intPos2)
                strLine = strLine.Substring(intPos2 + 1)

                '配列の追加処理
                ReDim Preserve strArray(byt個数)
                strArray(byt個数) = str一時

                byt個数 += 1
            End If
        End While

        '成功
        str用紙サイズ = strArray
        用紙サイズ取得 = True
    End Function

    '**********************************************************************************
    '*　DXFバージョン取得
    '**********************************************************************************
    Function DXFバージョン取得(ByRef str文字列 As String, ByRef strDXFバージョン As String()) As Boolean

        Dim bln継続 As Boolean
        Dim byt個数 As Byte
        Dim intPos1 As Integer
        Dim intPos2 As Integer
        Dim str一時 As String
        Dim strLine As String
        Dim strArray(0) As String

        ' Reads the option list from the last "を入力 [" prompt, keeping only the text between the
        ' first "[" and the first "]" after it.
        strLine = str文字列
        intPos1 = strLine.LastIndexOf("を入力 [")

        If intPos1 = -1 Then
            DXFバージョン取得 = False
            Exit Function
        End If

        strLine = strLine.Substring(intPos1)
        '[が存在する場所を検索
        intPos1 = strLine.IndexOf("[")
        If intPos1 = -1 Then
            DXFバージョン取得 = False
            Exit Function
        Else
            '] が存在する場所を検索
            intPos2 = strLine.IndexOf("]")
            If intPos2 = -1 Then
                DXFバージョン取得 = False
                Exit Function
            Else
                strLine = strLine.Substring(intPos1 + 1, intPos2 - (intPos1 + 1))
            End If
        End If

        bln継続 = False
        byt個数 = 0
        While (bln継続 = False)

            ' Options are split on "/", and a key in parentheses after a name is dropped. Example:
            ' in "A(a)/B(b)/C", "(" at 1 comes before "/" at 4, so "A" is taken and the text after
            ' ")" and one more character remains. "B" is read the same way, and "C", which has
            ' neither character, ends the loop.
            intPos1 = strLine.IndexOf("/")
            intPos2 = strLine.IndexOf("(")

            '"/"が存在しない場合
            If intPos1 = -1 Then
                If intPos2 = -1 Then
                    str一時 = strLine
                Else
                    str一時 = strLine.Substring(0, intPos2)
                End If
                bln継続 = True

                '"/"の方が"("よりも前にある場合
            ElseIf intPos2 = -1 Or intPos1 < intPos2 Then
                ' With "/" first or no "(" at all, the name runs up to the "/". Example: "A/B(b)"
                ' gives "A", then "B".
                str一時 = strLine.Substring(0, intPos1)
                strLine = strLine.Substring(intPos1 + 1)
                '"/"の方が"("よりも後にある場合
            Else
                str一時 = strLine.Substring(0, intPos2)
                intPos1 = strLine.IndexOf(")")
                ' Substring(intPos1 + 2) skips the ")" and the character after it, which is
                ' expected to be "/".
                strLine = strLine.Substring(intPos1 + 2)

            End If

            '配列の追加処理
            ReDim Preserve strArray(byt個数)
            strArray(byt個数) = str一時

            byt個数 += 1
        End While

        '成功
        strDXFバージョン = strArray
        DXFバージョン取得 = True
    End Function

    '**********************************************************************************
    '*　DWGバージョン取得
    '**********************************************************************************
    Function DWGバージョン取得(ByRef str文字列 As String, ByRef strDWGバージョン As String()) As Boolean
        Dim bln継続 As Boolean
        Dim byt個数 As Byte
        Dim intPos1 As Integer
        Dim intPos2 As Integer
        Dim str一時 As String
        Dim strLine As String
        Dim strArray(0) As String

        ' Same option parsing as DXFバージョン取得, except that entries equal to "DXF" or to the template
        ' entry, in full- or half-width form, are not stored.
        strLine = str文字列
        intPos1 = strLine.LastIndexOf("を入力 [")

        If intPos1 = -1 Then
            DWGバージョン取得 = False
            Exit Function
        End If

        strLine = strLine.Substring(intPos1)
        '[が存在する場所を検索
        intPos1 = strLine.IndexOf("[")
        If intPos1 = -1 Then
            DWGバージョン取得 = False
            Exit Function
        Else
            '] が存在する場所を検索
            intPos2 = strLine.IndexOf("]")
            If intPos2 = -1 Then
                DWGバージョン取得 = False
                Exit Function
            Else
                strLine = strLine.Substring(intPos1 + 1, intPos2 - (intPos1 + 1))
            End If
        End If

        bln継続 = False
        byt個数 = 0
        While (bln継続 = False)

            intPos1 = strLine.IndexOf("/")
            intPos2 = strLine.IndexOf("(")

            '"/"が存在しない場合
            If intPos1 = -1 Then
                If intPos2 = -1 Then
                    str一時 = strLine
                Else
                    str一時 = strLine.Substring(0, intPos2)
                End If
                bln継続 = True

                '"/"の方が"("よりも前にある場合
            ElseIf intPos2 = -1 Or intPos1 < intPos2 Then
                str一時 = strLine.Substring(0, intPos1)
                strLine = strLine.Substring(intPos1 + 1)
                '"/"の方が"("よりも後にある場合
            Else
                str一時 = strLine.Substring(0, intPos2)
                intPos1 = strLine.IndexOf(")")
                strLine = strLine.Substring(intPos1 + 2)

            End If

            ' Skipped entries do not advance byt個数. If every entry is skipped, the result is True
            ' with one Nothing element.
            If str一時 = "DXF" Or str一時 = "テンプレート" Or str一時 = "ﾃﾝﾌﾟﾚｰﾄ" Then
                '配列の追加処理は行わない
            Else
                '配列の追加処理
                ReDim Preserve strArray(byt個数)
                strArray(byt個数) = str一時

                byt個数 += 1
            End If

        End While

        '成功
        strDWGバージョン = strArray
        DWGバージョン取得 = True
    End Function
End Module
