''' <summary>
''' メインメニューのバージョン: shows the program's version (Major.Minor.Revision, as the data file keeps it).
''' </summary>
Public Class frmバージョン
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblバージョン As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Public Sub New()
        Me.lblバージョン = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblバージョン.Location = New System.Drawing.Point(12, 15)
        Me.lblバージョン.Size = New System.Drawing.Size(220, 40)
        With My.Application.Info.Version
            Me.lblバージョン.Text = "クララ" & vbCrLf & "バージョン " & .Major & "." & .Minor & "." & .Revision
        End With
        Me.btnOK.Location = New System.Drawing.Point(82, 62)
        Me.btnOK.Size = New System.Drawing.Size(80, 26)
        Me.btnOK.Text = "OK"
        ' When the form is shown modally, clicking the button sets this result and closes the
        ' form. AcceptButton below makes Enter do the same.
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(244, 100)
        Me.Controls.Add(Me.lblバージョン)
        Me.Controls.Add(Me.btnOK)
        ' A fixed border with no maximize or minimize box keeps the dialog at its 244 by 100
        ' client size.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン"
    End Sub

End Class
