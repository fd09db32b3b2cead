''' <summary>The start: the login, the settings, and the main window's menus and toolbar.</summary>
Public Class StartTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so NewWorkGroup runs before each test in this
    ''' class and no test sees the work group an earlier one left behind.
    ''' </summary>
    Public Sub New()
        NewWorkGroup()
    End Sub

    ''' <summary>
    ''' Queues a reply for the next modal window the Ui timer finds. The reply fills the default
    ''' DialogLogin instance and clicks OK, so it must be queued before ShowDialog is called.
    ''' </summary>
    Private Shared Sub AnswerLogin(ByVal Group As String)
        Ui.Replies.Enqueue(Sub(f)
                               Forms.DialogLogin.TxtGroup.Text = Group
                               Forms.DialogLogin.TxtUser.Text = "tester"
                               Forms.DialogLogin.TxtPassword.Text = "secret"
                               Ui.Click(f, "OK")
                               ' A login that stays open is cancelled, so that the test fails instead of waiting.
                               If f.Visible Then Ui.Click(f, "Cancel")
                           End Sub)
    End Sub

    <Fact>
    Public Sub LoginSetsTheWorkGroupAndItsModes()
        SetWorkGroupDefault("IsPowerMap", "True")
        ' Group is kept and gGroupname blanked. The later check that gGroupname equals Group then
        ' proves the login set it, rather than it being left over from before.
        Dim Group As String = gGroupname
        gGroupname = ""
        Ui.Run(Sub()
                   AnswerLogin(Group)
                   ' ShowDialog blocks this UI thread. The queued reply runs from the Ui timer's
                   ' tick inside the dialog's own message loop, so the dialog has already been
                   ' answered when ShowDialog returns.
                   Assert.Equal(DialogResult.OK, Forms.DialogLogin.ShowDialog())
                   Assert.Equal(Group, gGroupname)
                   Assert.Equal("secret", gPassword)
                   Assert.True(IsPowerMap)
                   Assert.False(IsAccess)
                   Assert.Equal(Group, Forms.frmMDI.LblWorkGroup.Text)
                   Assert.Equal(Group, Settings1.Default.GroupName)
               End Sub)
    End Sub

    <Fact>
    Public Sub AMistypedServiceAddressIsCorrectedInTheSettings()
        SetWorkGroupDefault("Company", "Acme")
        SetWorkGroupDefault("IsPowerMap", "True")
        ' The real address is kept so the Finally block can put it back. gXMLdbservice is shared
        ' by every later test.
        Dim Url As String = gXMLdbservice.Url
        Dim Group As String = gGroupname
        Try
            Ui.Run(Sub()
                       ShowMainWindow()
                       ' The service address is swapped for one the login cannot use. The login
                       ' then ends with one message pointing the user to File > Settings.
                       gXMLdbservice.Url = "http://127.0.0.1:9/Service1.asmx"
                       ' IsPowerMap is cleared here, so the assertion after Save shows that the
                       ' corrected address reloaded it from the work group defaults.
                       IsPowerMap = False
                       AnswerLogin(Group)
                       Assert.Equal(DialogResult.OK, Forms.DialogLogin.ShowDialog())
                       Assert.Contains("File > Settings", Ui.Messages.Single)
                       Forms.frmMDI.SettingsToolStripMenuItem.PerformClick()
                       Forms.frmWebConfig.TxtWebService.Text = Url
                       Forms.frmWebConfig.cmdSave.PerformClick()
                       ' The corrected address brings the work group defaults into the screen and the
                       ' session, and the next Save writes a change to them.
                       Assert.Equal("Acme", Forms.frmWebConfig.TxtCompany.Text)
                       Assert.True(IsPowerMap)
                       Assert.DoesNotContain("Settings saved.", Ui.Messages)
                       Forms.frmWebConfig.TxtCompany.Text = "Acme Works"
                       Forms.frmWebConfig.cmdSave.PerformClick()
                       Assert.Equal("Settings saved.", Ui.Messages.Last)
                       Forms.frmWebConfig.Close()
                       AnswerLogin(Group)
                       ' IsPowerMap is cleared again, so the second login has to read the mode
                       ' from the work group itself.
                       IsPowerMap = False
                       Assert.Equal(DialogResult.OK, Forms.DialogLogin.ShowDialog())
                       Assert.True(IsPowerMap)
                   End Sub)
        Finally
            ' Runs even when an assertion inside Run has failed.
            gXMLdbservice.Url = Url
        End Try
        ' After Run, the corrected address has reached My.Settings. The second Save has also
        ' stored the changed Company in the work group defaults.
        Assert.Equal(Url, FlowBackOffice.My.MySettings.Default.FlowBackOffice_dbwebservice_Service1)
        Assert.Equal("Acme Works", GetWorkGroupDefault("Company"))
    End Sub

    <Fact>
    Public Sub SettingsSaveTheWorkGroupDefaults()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.SettingsToolStripMenuItem.PerformClick()
                   Forms.frmWebConfig.TxtCompany.Text = "Acme Field Services"
                   Forms.frmWebConfig.ChkIsAccess.Checked = True
                   ' Save writes both defaults and applies IsAccess to the session at once,
                   ' without a new login.
                   Forms.frmWebConfig.cmdSave.PerformClick()
                   Forms.frmWebConfig.Close()
                   Assert.Equal("Acme Field Services", GetWorkGroupDefault("Company"))
                   Assert.Equal("True", GetWorkGroupDefault("IsAccess"))
                   Assert.True(IsAccess)
               End Sub)
    End Sub

    <Fact>
    Public Sub MenusAndToolbarOpenTheirScreensAsChildWindows()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Assert.True(gEmailOK)
                   Assert.Contains(My.Application.Info.Version.ToString, Forms.frmMDI.Text)
                   ' Each menu or toolbar item is paired with the default form instance it must
                   ' open as a child of frmMDI.
                   Dim Opens As New Dictionary(Of ToolStripItem, Form) From {
                       {Forms.frmMDI.JobcardTemplatesToolStripMenuItem, Forms.Form1}, {Forms.frmMDI.MapToolStripMenuItem, Forms.frmMap},
                       {Forms.frmMDI.WorkForceToolStripMenuItem, Forms.frmPersons}, {Forms.frmMDI.NewJobsToolStripMenuItem, Forms.frmNewJobs},
                       {Forms.frmMDI.WebConfigToolStripMenuItem, Forms.frmWebConfig}, {Forms.frmMDI.BusinessRulesToolStripMenuItem, Forms.frmBrules},
                       {Forms.frmMDI.CompletedJobsToolStripMenuItem, Forms.frmExportvb}, {Forms.frmMDI.WorkDayCalendarToolStripMenuItem, Forms.frmWorkDayCalender},
                       {Forms.frmMDI.NoticeLettersToolStripMenuItem, Forms.frmLetterTemplates}, {Forms.frmMDI.ExternalFunctionsToolStripMenuItem, Forms.frmFunctions},
                       {Forms.frmMDI.ActiveJobcardToolStripMenuItem, Forms.frmActiveJobCard}, {Forms.frmMDI.SQLToolboxToolStripMenuItem, Forms.frmSQL},
                       {Forms.frmMDI.DataDestinationsToolStripMenuItem, Forms.frmDataDest}, {Forms.frmMDI.ToolMeasure, Forms.frmImportDefs},
                       {Forms.frmMDI.ToolGPS, Forms.frmGPS}, {Forms.frmMDI.ToolActivtyDefs, Forms.frmActivityDef},
                       {Forms.frmMDI.ToolProjectDesign, Forms.FrmProjectDesign}, {Forms.frmMDI.ToolWeb, Forms.frmHTMLview}}
                   Try
                       For Each Item As KeyValuePair(Of ToolStripItem, Form) In Opens
                           Item.Key.PerformClick()
                           Assert.Same(Forms.frmMDI, Item.Value.MdiParent)
                           ' Ui.Messages is never cleared inside the loop. A message box from any
                           ' item fails this item and all the ones after it, and the failure text
                           ' names the item and lists the messages.
                           Assert.True(Item.Value.Visible AndAlso Ui.Messages.Count = 0, Item.Key.Text & ": " & String.Join(" / ", Ui.Messages))
                       Next
                   Finally
                       ' Runs in Finally, so a failure still closes every child window before the
                       ' next test reuses the same frmMDI.
                       Forms.frmMDI.CloseAllToolStripMenuItem.PerformClick()
                   End Try
                   ' The pause lets the close events run before MdiChildren is checked.
                   Ui.Pause()
                   Assert.Empty(Forms.frmMDI.MdiChildren)
                   ' Clicking the item twice hides the toolbar and then shows it again, leaving it
                   ' visible for later tests.
                   Forms.frmMDI.ToolBarToolStripMenuItem.PerformClick()
                   Assert.False(Forms.frmMDI.ToolStrip.Visible)
                   Forms.frmMDI.ToolBarToolStripMenuItem.PerformClick()
               End Sub)
    End Sub
End Class
