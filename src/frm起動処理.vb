' Runs the startup sequence on load: it refuses a second running instance, shows a splash screen
' and makes sure the data file exists beside the executable, copying it from the backup or from a
' file the user picks. It then compares the file's stored version with the assembly version,
' rejecting a newer file and passing an older one to データベース更新 before テーブル確認 checks it. Next it
' reads the registration flag and, for unregistered copies, the trial start date, runs the global
' loaders, resets shared output state and opens the main menu. Fatal checks show a message box and
' stop with End, while an expired trial only sets gbln期日過ぎ.
Option Explicit On
Imports System.Data.OleDb
Public Class frm起動処理
    Inherits System.Windows.Forms.Form

    Private Sub frm起動_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbc As New OleDbConnection
        Dim ds As New DataSet
        Dim dv As New DataView

        Dim objDTA As OleDbDataAdapter
        Dim objCBA As OleDbCommandBuilder
        ' The builder is attached to the adapter only at the first-run trial insert, where it
        ' supplies the INSERT command that Update needs.
        objCBA = New OleDbCommandBuilder

        ' The lookup includes this process, so UBound above 0 means at least two processes share
        ' the name, for example indices 0 and 1.
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            Result = MsgBox("多重起動はできません", MsgBoxStyle.Information, "クララ")
            End
        End If

        Dim スプラッシュ As frmSplashScreen
        スプラッシュ = New frmSplashScreen
        スプラッシュ.Show()
        ' Lets the splash screen paint before the slow file and database work blocks the UI
        ' thread.
        Application.DoEvents()

        Dim strPath As String
        Dim strBackupPath As String

        strPath = Application.StartupPath & "\kurara.mdb"
        strBackupPath = Application.StartupPath & "\kurarabk.mdb"

        gstr接続文字列 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strPath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

        ' The backup path is tried first, and the file dialog appears only when neither file
        ' exists.
        If My.Computer.FileSystem.FileExists(strPath) = False Then
            If My.Computer.FileSystem.FileExists(strBackupPath) = False Then
                Result = MsgBox("データファイルが見つかりません" & vbCrLf & "読込むデータファイルを指定して下さい", MsgBoxStyle.Information, "クララ")
                Dim odlg As OpenFileDialog
                odlg = New OpenFileDialog
                With odlg
                    .Title = "データファイル読込"
                    .Filter = "ﾃﾞｰﾀﾌｧｲﾙ(*.mdb)|*.MDB|全てのﾌｧｲﾙ(*.*)|*.*"
                    .FileName = "kurara.mdb"
                End With

                Dim dr As DialogResult

                dr = odlg.ShowDialog()

                If dr = DialogResult.OK Then
                    strBackupPath = odlg.FileName
                Else
                    End
                End If
            End If
            ' Overwrite is False, but strPath is known to be missing at this point, so the copy
            ' creates it.
            My.Computer.FileSystem.CopyFile(strBackupPath, strPath, False)
        End If

        Dim drv As DataRowView
        Dim bytMajor, bytMinor, bytRevision As Byte

        Try
            dbc.ConnectionString = gstr接続文字列
            objDTA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_バージョン WHERE 番号 = 0", dbc)
            objDTA.Fill(ds, "TM_バージョン")
            dv.Table = ds.Tables("TM_バージョン")
            bytMajor = CType(dv.Item(0).Item("メジャー"), Byte)
            bytMinor = CType(dv.Item(0).Item("マイナー"), Byte)
            bytRevision = CType(dv.Item(0).Item("リビジョン"), Byte)
        Catch tx As System.Exception
            Result = MsgBox(tx.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        Dim blnVersion As Boolean
        blnVersion = False
        ' Compares major, then minor, then revision, like a version number: a file at 1.3.0 with
        ' the program at 1.2.5 fails at minor, 3 > 2, and is rejected.
        If bytMajor > My.Application.Info.Version.Major Then
            blnVersion = True
        Else
            If bytMajor = My.Application.Info.Version.Major And bytMinor > My.Application.Info.Version.Minor Then
                blnVersion = True
            Else
                If bytMajor = My.Application.Info.Version.Major And bytMinor = My.Application.Info.Version.Minor And bytRevision > My.Application.Info.Version.Revision Then
                    blnVersion = True
                End If
            End If
        End If

        If blnVersion = True Then
            Result = MsgBox("ソフトのバージョンより新しいデータファイルは読込出来ません", MsgBoxStyle.Information, "クララ")
            End
        End If

        ' A newer file has already ended the program, so any difference reaching here means the
        ' file is older than the program.
        If bytMajor <> My.Application.Info.Version.Major Or bytMinor <> My.Application.Info.Version.Minor Or bytRevision <> My.Application.Info.Version.Revision Then
            データベース更新()
        End If

        If テーブル確認() = False Then
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "クララ")
            End
        End If

        gblnレジスト済み = False
        gbln期日過ぎ = False
        Try
            objDTA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_レジスト", dbc)
            objDTA.Fill(ds, "TM_レジスト")
            dv.Table = ds.Tables("TM_レジスト")
            gblnレジスト済み = CType(dv.Item(0).Item("レジスト"), Boolean)
        Catch tx As System.Exception
            Result = MsgBox(tx.Message, MsgBoxStyle.Critical, "異常終了")
            End
        End Try

        If gblnレジスト済み = False Then
            Try
                objDTA = New OleDb.OleDbDataAdapter("SELECT * FROM TM_日時", dbc)
                objDTA.Fill(ds, "TM_日時")
                dv.Table = ds.Tables("TM_日時")
            Catch tx As System.Exception
                Result = MsgBox(tx.Message, MsgBoxStyle.Critical, "異常終了")
                End
            End Try

            ' No row means a first run: today is stored as the trial start and the later trial
            ' check is skipped.
            If dv.Count = 0 Then
                drv = dv.AddNew
                drv.Item("日時") = Today
                drv.EndEdit()
                objCBA.DataAdapter = objDTA
                objDTA.Update(ds, "TM_日時")
            Else
                Result = MsgBox("試用期間は " & dv.Item(0).Item("日時") & " から30日です", MsgBoxStyle.Information, "クララ")
                ' The check uses a strict greater-than, so with a start on the 1st, the 31st gives
                ' 30 and is allowed, while the 32nd gives 31 and sets the flag.
                If DateDiff(DateInterval.Day, CType(dv.Item(0).Item("日時"), Date), Today) > 30 Then
                    Result = MsgBox("30日を過ぎているので使用出来ません", MsgBoxStyle.Information, "クララ")
                    gbln期日過ぎ = True
                End If
            End If

        End If

        ' Runs before the loaders below so they start from a freshly initialized option structure.
        gstuオプション.Initialize()

        基準点読込()

        オプションちょっと読込()
        ベアリングデータ入力()
        ワッシャデータ入力()
        Oリングデータ入力()
        ネジデータ入力()
        ロールピンデータ入力()
        材質読込()
        フォント取得()
        ハッチングデータ入力()
        矢印データ入力()
        枠部品読込()
        仕上加工名データ入力()
        寸法前後文字読込()
        一括寸法読込()
        会社データ読込()
        gdblゴム重量 = 0.0#
        gdbl芯金重量 = 0.0#
        Dim i As Byte
        ' Clears the eight run flags, indices 0 to 7, so no step counts as already done in the new
        ' session.
        For i = 0 To 7
            gstuオプション.bln実行済み(i) = False
        Next i
        gstu現在スタイルデータ.bln出力済み = False
        Me.Cursor = Cursors.WaitCursor

        Dim Mainmenu As frmメインメニュー
        Mainmenu = New frmメインメニュー
        ' The main menu is shown before this form and the splash are closed.
        Mainmenu.Show()
        スプラッシュ.Close()
        Me.Close()
    End Sub

End Class
