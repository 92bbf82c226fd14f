' Restores the live data file from a backup chosen by path. The backup is opened through the
' shared connection string, its version row numbered 0 is read, and a file newer than the running
' application is refused. After the user agrees, the backup is copied over the live file, データベース更新
' is called, and completion is shown.
Option Strict Off
Option Explicit On 

Imports C1.Win.C1TrueDBGrid

Partial Module bas共通処理
	
    Public Sub バックアップ読込(ByVal strパス名 As String)
		
		Dim ado接続 As System.Data.OleDb.OleDbConnection
        Dim adoData As System.Data.DataSet
        Dim ado内部処理 As System.Data.DataView
        Dim adoアダプタ As System.Data.OleDb.OleDbDataAdapter
        Dim adoコマンドビルダ As System.Data.OleDb.OleDbCommandBuilder

        Dim strクラリスデータパス As String

        ado接続 = New System.Data.OleDb.OleDbConnection
        adoData = New System.Data.DataSet
        ado内部処理 = New System.Data.DataView
        adoコマンドビルダ = New System.Data.OleDb.OleDbCommandBuilder

        ' An empty path returns with no message.
        If strパス名 = "" Then
            Exit Sub
        End If

        strクラリスデータパス = System.Windows.Forms.Application.StartupPath & "\" & gcon元ファイル

        ' The file in use is refused: the paths are compared as text, with "/" read as "\".
        If strパス名.Replace("/", "\") = strクラリスデータパス.Replace("/", "\") Then
            Result = MsgBox("現在使用しているデータファイルです", MsgBoxStyle.Information, "バックアップ読込")
            Exit Sub
        End If

        Dim bytメジャー番号 As Byte
        Dim bytマイナー番号 As Byte
        Dim bytリビジョン番号 As Byte

        Dim bln新しいバージョン As Boolean

        Try
            ' The backup is reached only if the shared connection string holds the live path
            ' exactly as built above; the replace then points it at the backup.
            ado接続.ConnectionString = bas共通変数.gstr接続文字列.Replace(strクラリスデータパス, strパス名)
            adoアダプタ = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TM_バージョン WHERE 番号 = 0;", ado接続)
            adoアダプタ.Fill(adoData, "TM_バージョン")
            ado内部処理.Table = adoData.Tables("TM_バージョン")
            bytメジャー番号 = ado内部処理.Item(0).Item("メジャー")
            bytマイナー番号 = ado内部処理.Item(0).Item("マイナー")
            bytリビジョン番号 = ado内部処理.Item(0).Item("リビジョン")
        Catch ex As Exception
            Result = MsgBox("このデータファイルには異常があります", MsgBoxStyle.Critical, "異常終了")
            End
        End Try


        bln新しいバージョン = False

        ' Major, minor, then revision are compared in order, and the build number is not compared;
        ' backup 2.1.0 against application 2.0.5 is refused, and 1.9.9 against 2.0.0 is accepted.
        If bytメジャー番号 > My.Application.Info.Version.Major Then
            bln新しいバージョン = True
        ElseIf bytメジャー番号 = My.Application.Info.Version.Major And bytマイナー番号 > My.Application.Info.Version.Minor Then
            bln新しいバージョン = True
        ElseIf bytメジャー番号 = My.Application.Info.Version.Major And bytマイナー番号 = My.Application.Info.Version.Minor And bytリビジョン番号 > My.Application.Info.Version.Revision Then
            bln新しいバージョン = True
        End If

        If bln新しいバージョン = True Then
            Result = MsgBox("ソフトのバージョンより新しいデータファイルは読込出来ません", MsgBoxStyle.Information, "バックアップ読込")
            Exit Sub
        End If

        ' Only a No answer stops here.
        If MsgBoxResult.No = MsgBox("現在のデータを破棄してバックアップ読込を行います", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "バックアップ読込") Then
            Exit Sub
        End If

        ' The copy overwrites the current file. If the copy fails, the current file stays.
        My.Computer.FileSystem.CopyFile(strパス名, strクラリスデータパス, True)

        データベース更新()

		Result = MsgBox("バックアップ読込が完了しました", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "バックアップ読込")
		
	End Sub

End Module
