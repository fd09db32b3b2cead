' The MDI parent window of the back office. On load it sets the caption from the assembly version,
' resets shared geometry arrays and arms a one-shot Startup timer. The timer tick loads the group
' and user settings into module-level globals, creates the web service client, runs the login
' dialog and then tries to start Outlook, recording the result in gEmailOK. Most of the remaining
' handlers open a default form instance as a child of this window. On disposal it disposes the
' service client and closes the ADODB connection ConRemote if it is not closed.
Imports System.Data.SqlClient
Imports FlowBackOffice.dbwebservice
Imports ADODB

Public Class frmMDI
    ''' <summary>
    ''' Created in Startup_Tick and left as Nothing if Outlook could not be started; gEmailOK
    ''' records which case happened.
    ''' </summary>
    Public OL As Microsoft.Office.Interop.Outlook.Application

    Private Sub frmMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Get the Vesion in the AssemblyInfo.vb - System class creates this in the bin
        ' This replaces the caption set in the designer. The version comes from the assembly.
        Me.Text = "FLOW Backoffice  " & My.Application.Info.Version.ToString
        ' Type.GetType returns a non-Nothing type only when running on Mono, so the GridClick
        ' message filter is installed for the whole application only there.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Application.AddMessageFilter(New GridClick)
        ' ReDim without Preserve discards any existing contents, leaving each shared array with
        ' one element at index 0.
        ReDim Polygons(0)
        ReDim PolyLines(0)
        ReDim ZoneNumbers(0)
        ' Login and service setup are deferred to the timer so they run from the message loop once
        ' this window is up, rather than inside Load.
        Me.Startup.Enabled = True

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so nothing in this class calls it. The chosen path is read only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim OpenFileDialog As New OpenFileDialog()
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()


    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Bar visibility is set from the menu item's Checked state as it stands when Click fires.
        Me.ToolStrip.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        Me.StatusStrip.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        Dim ChildForm As Form
        ' MdiChildren returns an array, so closing children while looping does not change the
        ' collection being iterated.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next

    End Sub

    Private Sub Startup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Startup.Tick
        ' Disabled first so the tick body runs only once.
        Me.Startup.Enabled = False

        Try
            ' The globals are set before the login dialog is shown. Data destination defaults are
            ' number 0, not a file, and an empty path.
            gGroupname = Settings1.Default.GroupName
            LblWorkGroup.Text = gGroupname
            gUserName = Settings1.Default.UserName
            gXMLdbservice = New dbwebservice.Service1
            gDataDestNo = 0
            gDataDestIsFile = False
            gDataDestPath = ""
            ' Close does not return from this method, so after a cancelled login the Outlook step
            ' below still runs.
            If DialogLogin.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure in settings, service creation or login is only shown to the user. The
            ' Outlook attempt still follows.
            MsgBox(ex.Message)
        End Try
        Try

            ' COM creation throws if Outlook cannot be started. The catch sets gEmailOK to False
            ' so other code can tell whether e-mail is available.
            OL = New Microsoft.Office.Interop.Outlook.Application
            gEmailOK = True
        Catch ex As Exception
            MsgBox(ex.Message)
            gEmailOK = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the window is disposed. Because every exception is swallowed, a failing Dispose
    ''' (for example, gXMLdbservice still Nothing because the timer never ran) skips the ConRemote
    ''' close.
    ''' </summary>
    Private Sub frmMDI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try

            'Stop Web Service and destroy it
            gXMLdbservice.Dispose()
            ' adStateClosed is the zero state, so any open, connecting, executing or fetching
            ' state leads to Close.
            If ConRemote.State > ObjectStateEnum.adStateClosed Then
                ConRemote.Close()
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Form1 and the other forms here are VB default instances. Show on an already open instance
    ''' reuses the same window, and WindowState Normal restores it if it was minimized or maximized.
    ''' A closed instance has been disposed, so the next access creates a fresh one.
    ''' </summary>
    Private Sub JobcardTemplatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobcardTemplatesToolStripMenuItem.Click
        Form1.MdiParent = Me
        Form1.Show()
        Form1.WindowState = FormWindowState.Normal
        Form1.BringToFront()
    End Sub

    Private Sub MapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapToolStripMenuItem.Click
        frmMap.MdiParent = Me
        frmMap.Show()
        frmMap.WindowState = FormWindowState.Normal
        frmMap.BringToFront()
    End Sub

    Private Sub WorkForceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkForceToolStripMenuItem.Click
        frmPersons.MdiParent = Me
        frmPersons.Show()
        frmPersons.WindowState = FormWindowState.Normal
        frmPersons.BringToFront()
    End Sub

    Private Sub NewJobsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewJobsToolStripMenuItem.Click
        frmNewJobs.MdiParent = Me
        frmNewJobs.Show()
        frmNewJobs.WindowState = FormWindowState.Normal
        frmNewJobs.BringToFront()
    End Sub

    Private Sub WebConfigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebConfigToolStripMenuItem.Click
        frmWebConfig.MdiParent = Me
        frmWebConfig.Show()
        frmWebConfig.WindowState = FormWindowState.Normal
        frmWebConfig.BringToFront()

    End Sub

    Private Sub BusinessRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusinessRulesToolStripMenuItem.Click
        frmBrules.MdiParent = Me
        frmBrules.Show()
        frmBrules.WindowState = FormWindowState.Normal
        frmBrules.BringToFront()
    End Sub

    ''' <summary>
    ''' Like OpenFile, it has no Handles clause. Settings and WebConfig menu items open the same
    ''' frmWebConfig.
    ''' </summary>
    Private Sub ToolSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmWebConfig.MdiParent = Me
        frmWebConfig.Show()
        frmWebConfig.WindowState = FormWindowState.Normal
        frmWebConfig.BringToFront()
    End Sub

    ''' <summary>
    ''' The toolbar button opens the same frmPersons instance as the WorkForce menu item.
    ''' </summary>
    Private Sub ToolWorkforce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolWorkforce.Click
        frmPersons.MdiParent = Me
        frmPersons.Show()
        frmPersons.WindowState = FormWindowState.Normal
        frmPersons.BringToFront()
    End Sub

    ''' <summary>
    ''' Shares Form1 with the Jobcard Templates menu item.
    ''' </summary>
    Private Sub ToolTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTemplate.Click
        Form1.MdiParent = Me
        Form1.Show()
        Form1.WindowState = FormWindowState.Normal
        Form1.BringToFront()
    End Sub

    ''' <summary>
    ''' Shares frmBrules with the Business Rules menu item.
    ''' </summary>
    Private Sub ToolFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolFlow.Click
        frmBrules.MdiParent = Me
        frmBrules.Show()
        frmBrules.WindowState = FormWindowState.Normal
        frmBrules.BringToFront()
    End Sub

    Private Sub ToolMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolMap.Click

        ' The URL is the WebSite setting, then the page path, then gGroupname appended without
        ' encoding. With WebSite W and group G it becomes W/zones.aspx?workgroup=G. A slash at the
        ' end of W gives a double slash.
        Dim Htms As String = My.Settings.WebSite + "/zones.aspx?workgroup=" & gGroupname
        frmHTMLview.MdiParent = Me
        frmHTMLview.Show()
        frmHTMLview.WindowState = FormWindowState.Normal
        frmHTMLview.BringToFront()
        ' Navigate comes after Show so the form and its browser control already exist.
        frmHTMLview.WebBrowser1.Navigate(Htms)
    End Sub

    Private Sub ToolJobList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolJobList.Click
        frmNewJobs.MdiParent = Me
        frmNewJobs.Show()
        frmNewJobs.WindowState = FormWindowState.Normal
        frmNewJobs.BringToFront()
    End Sub

    Private Sub ToolWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolWeb.Click

        ' Uses the same frmHTMLview instance as ToolMap, so this page replaces any zone page
        ' already shown.
        Dim Htms As String = My.Settings.WebSite + "/home.aspx?workgroup=" & gGroupname
        frmHTMLview.MdiParent = Me
        frmHTMLview.Show()
        frmHTMLview.WindowState = FormWindowState.Normal
        frmHTMLview.BringToFront()
        frmHTMLview.WebBrowser1.Navigate(Htms)
    End Sub

    ''' <summary>
    ''' Opens the same frmExportvb instance as the Completed Jobs menu item.
    ''' </summary>
    Private Sub ToolExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolExport.Click
        frmExportvb.MdiParent = Me
        frmExportvb.Show()
        frmExportvb.WindowState = FormWindowState.Normal
        frmExportvb.BringToFront()
    End Sub



    Private Sub CompletedJobsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompletedJobsToolStripMenuItem.Click
        frmExportvb.MdiParent = Me
        frmExportvb.Show()
        frmExportvb.WindowState = FormWindowState.Normal
        frmExportvb.BringToFront()
    End Sub



    Private Sub DepotPersonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepotPersonsToolStripMenuItem.Click
        frmDepotPersons.MdiParent = Me
        frmDepotPersons.Show()
        frmDepotPersons.WindowState = FormWindowState.Normal
        frmDepotPersons.BringToFront()
    End Sub

    Private Sub WorkDayCalendarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkDayCalendarToolStripMenuItem.Click
        frmWorkDayCalender.MdiParent = Me
        frmWorkDayCalender.Show()
        frmWorkDayCalender.WindowState = FormWindowState.Normal
        frmWorkDayCalender.BringToFront()
    End Sub

    Private Sub NoticeLettersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoticeLettersToolStripMenuItem.Click
        frmLetterTemplates.MdiParent = Me
        frmLetterTemplates.Show()
        frmLetterTemplates.WindowState = FormWindowState.Normal
        frmLetterTemplates.BringToFront()
    End Sub

    ''' <summary>
    ''' Kept as a handler but takes no action.
    ''' </summary>
    Private Sub RemoteDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteDatabaseToolStripMenuItem.Click
        'Obsolete
    End Sub

    Private Sub ExternalFunctionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExternalFunctionsToolStripMenuItem.Click
        frmFunctions.MdiParent = Me
        frmFunctions.Show()
        frmFunctions.WindowState = FormWindowState.Normal
        frmFunctions.BringToFront()
    End Sub

    Private Sub ActiveJobcardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveJobcardToolStripMenuItem.Click
        frmActiveJobCard.MdiParent = Me
        frmActiveJobCard.Show()
        frmActiveJobCard.WindowState = FormWindowState.Normal
        frmActiveJobCard.BringToFront()

    End Sub

    ''' <summary>
    ''' The Measure button opens the import definitions form.
    ''' </summary>
    Private Sub ToolMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolMeasure.Click
        frmImportDefs.MdiParent = Me
        frmImportDefs.Show()
        frmImportDefs.WindowState = FormWindowState.Normal
        frmImportDefs.BringToFront()

    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        frmWebConfig.MdiParent = Me
        frmWebConfig.Show()
        frmWebConfig.WindowState = FormWindowState.Normal
        frmWebConfig.BringToFront()
    End Sub

    ''' <summary>
    ''' Shares frmWorkDayCalender with the Work Day Calendar menu item.
    ''' </summary>
    Private Sub ToolCalender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCalender.Click
        frmWorkDayCalender.MdiParent = Me
        frmWorkDayCalender.Show()
        frmWorkDayCalender.WindowState = FormWindowState.Normal
        frmWorkDayCalender.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens frmGPS as a child window using the same pattern as the other handlers.
    ''' </summary>
    Private Sub ToolGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolGPS.Click
        frmGPS.MdiParent = Me
        frmGPS.Show()
        frmGPS.WindowState = FormWindowState.Normal
        frmGPS.BringToFront()

    End Sub

    ''' <summary>
    ''' Opens frmSQL as a child window.
    ''' </summary>
    Private Sub SQLToolboxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SQLToolboxToolStripMenuItem.Click
        frmSQL.MdiParent = Me
        frmSQL.Show()
        frmSQL.WindowState = FormWindowState.Normal
        frmSQL.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens frmActivityDef as a child window.
    ''' </summary>
    Private Sub ToolActivtyDefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolActivtyDefs.Click
        frmActivityDef.MdiParent = Me
        frmActivityDef.Show()
        frmActivityDef.WindowState = FormWindowState.Normal
        frmActivityDef.BringToFront()
    End Sub

    ''' <summary>
    ''' FrmProjectDesign is spelled with a capital F and is used here as the default instance.
    ''' </summary>
    Private Sub ToolProjectDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolProjectDesign.Click
        FrmProjectDesign.MdiParent = Me
        FrmProjectDesign.Show()
        FrmProjectDesign.WindowState = FormWindowState.Normal
        FrmProjectDesign.BringToFront()
    End Sub

    ''' <summary>
    ''' Only opens frmDataDest. The data destination globals themselves are reset in Startup_Tick.
    ''' </summary>
    Private Sub DataDestinationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataDestinationsToolStripMenuItem.Click
        frmDataDest.MdiParent = Me
        frmDataDest.Show()
        frmDataDest.WindowState = FormWindowState.Normal
        frmDataDest.BringToFront()
    End Sub


End Class
