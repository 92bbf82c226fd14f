''' <summary>
''' Shown by frm起動処理 while the data file is opened, and closed once the menu is up.
''' </summary>
Public Class frmSplashScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblタイトル As System.Windows.Forms.Label

    Public Sub New()
        Me.lblタイトル = New System.Windows.Forms.Label
        Me.lblタイトル.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblタイトル.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblタイトル.Text = "クララ" & vbCrLf & "起動中です"
        Me.ClientSize = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.lblタイトル)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クララ"
    End Sub

End Class
