Option Strict On
Option Explicit On

Namespace My

    'The application framework: frm起動処理 starts the program and hands on to the menu, so the
    'program ends when its last form closes.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            'frm起動処理 opens the menu and closes itself while it loads; Mono then throws in Show, so the
            'start form is shown here and the form it opened carries on as main form.
            Try
                Global.作図ツール.frm起動処理.Show()
            Catch ex As Global.System.ObjectDisposedException
            End Try
            For Each f As Global.System.Windows.Forms.Form In Global.System.Windows.Forms.Application.OpenForms
                If Not f.IsDisposed Then Me.MainForm = f
            Next
        End Sub
    End Class
End Namespace
