Public Class DialogLogin

    Private Sub DialogLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TxtGroup.Text = Settings1.Default.GroupName
        TxtUser.Text = Settings1.Default.UserName
        TxtPassword.Text = ""
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        gGroupname = TxtGroup.Text
        gUserName = TxtUser.Text
        gPassword = TxtPassword.Text
        Try
            ' The work group's defaults set the modes that the screens read. A service that can't
            ' be reached shows its error, and the main window opens so that its address can be
            ' corrected in File > Settings.
            IsAccess = (LCase(GetWorkGroupDefault("IsAccess")) = "true")
            IsPowerMap = (LCase(GetWorkGroupDefault("IsPowerMap")) = "true")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Please check the Web Service address in File > Settings.")
        End Try
        Settings1.Default.GroupName = gGroupname
        Settings1.Default.UserName = gUserName
        Settings1.Default.Save()
        frmMDI.LblWorkGroup.Text = gGroupname
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
