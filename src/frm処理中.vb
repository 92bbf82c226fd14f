''' <summary>
''' The progress window of the draw and calculate buttons, shown modeless while an output runs.
''' 中止 sets gblnキャンセル, which the output routines poll between steps, and closes the window.
''' </summary>
Public Class frm処理中
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl処理中 As System.Windows.Forms.Label
    Friend WithEvents btn中止 As System.Windows.Forms.Button

    Public Sub New()
        Me.lbl処理中 = New System.Windows.Forms.Label
        Me.btn中止 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lbl処理中.Location = New System.Drawing.Point(12, 15)
        Me.lbl処理中.Size = New System.Drawing.Size(220, 20)
        Me.lbl処理中.Text = "処理中です。しばらくお待ち下さい。"
        Me.btn中止.Location = New System.Drawing.Point(82, 45)
        Me.btn中止.Size = New System.Drawing.Size(80, 26)
        Me.btn中止.Text = "中止"
        Me.ClientSize = New System.Drawing.Size(244, 82)
        Me.Controls.Add(Me.lbl処理中)
        Me.Controls.Add(Me.btn中止)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Text = "クララ"
        Me.ResumeLayout(False)
    End Sub

    Private Sub btn中止_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn中止.Click
        gblnキャンセル = True
        Me.Close()
    End Sub

End Class
