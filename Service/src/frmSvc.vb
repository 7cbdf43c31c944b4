Public Class frmSvc
    Sub DoEvents()
        Application.DoEvents()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Call Service1.StopService()
    End Sub

    Private Sub frmSvc_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.NotifyIcon1.Visible = False
        Me.NotifyIcon1.Dispose()
    End Sub

    Private Sub frmSvc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the designer's -1000 position so the form stays off screen.
        Me.Location = New Point(-10000, -10000)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim WM_DESTROY As Integer = 2

        ' This message stops the service and never reaches the base class, so default handling is
        ' skipped for it.
        If (m.Msg = WM_DESTROY) Then
            Call Service1.StopService()
        Else
            'Pass all other messages on to the base class.
            MyBase.WndProc(m)
        End If
    End Sub
End Class
