<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataDestinationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoteDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.JobcardTemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BusinessRulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkForceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepotPersonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SQLToolboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewJobsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompletedJobsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JobImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkDayCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoticeLettersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExternalFunctionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActiveJobcardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolMeasure = New System.Windows.Forms.ToolStripButton
        Me.ToolWorkforce = New System.Windows.Forms.ToolStripButton
        Me.ToolCalender = New System.Windows.Forms.ToolStripButton
        Me.ToolTemplate = New System.Windows.Forms.ToolStripButton
        Me.ToolFlow = New System.Windows.Forms.ToolStripButton
        Me.ToolActivtyDefs = New System.Windows.Forms.ToolStripButton
        Me.ToolProjectDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolMap = New System.Windows.Forms.ToolStripButton
        Me.ToolJobList = New System.Windows.Forms.ToolStripButton
        Me.ToolWeb = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolExport = New System.Windows.Forms.ToolStripButton
        Me.ToolGPS = New System.Windows.Forms.ToolStripButton
        Me.LblWorkGroup = New System.Windows.Forms.ToolStripLabel
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.lblMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Startup = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu, Me.WorkToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(820, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.DataDestinationsToolStripMenuItem, Me.RemoteDatabaseToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'DataDestinationsToolStripMenuItem
        '
        Me.DataDestinationsToolStripMenuItem.Name = "DataDestinationsToolStripMenuItem"
        Me.DataDestinationsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DataDestinationsToolStripMenuItem.Text = "Data Destinations"
        '
        'RemoteDatabaseToolStripMenuItem
        '
        Me.RemoteDatabaseToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.RemoteDatabaseToolStripMenuItem.Name = "RemoteDatabaseToolStripMenuItem"
        Me.RemoteDatabaseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.RemoteDatabaseToolStripMenuItem.Text = "Remote Database"
        Me.RemoteDatabaseToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(163, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.MapToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'MapToolStripMenuItem
        '
        Me.MapToolStripMenuItem.Name = "MapToolStripMenuItem"
        Me.MapToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.MapToolStripMenuItem.Text = "Map"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JobcardTemplatesToolStripMenuItem, Me.BusinessRulesToolStripMenuItem, Me.WorkForceToolStripMenuItem, Me.WebConfigToolStripMenuItem, Me.DepotPersonsToolStripMenuItem, Me.SQLToolboxToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(48, 20)
        Me.ToolsMenu.Text = "&Tools"
        '
        'JobcardTemplatesToolStripMenuItem
        '
        Me.JobcardTemplatesToolStripMenuItem.Name = "JobcardTemplatesToolStripMenuItem"
        Me.JobcardTemplatesToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.JobcardTemplatesToolStripMenuItem.Text = "Jobcard Templates"
        '
        'BusinessRulesToolStripMenuItem
        '
        Me.BusinessRulesToolStripMenuItem.Name = "BusinessRulesToolStripMenuItem"
        Me.BusinessRulesToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.BusinessRulesToolStripMenuItem.Text = "Business Rules"
        '
        'WorkForceToolStripMenuItem
        '
        Me.WorkForceToolStripMenuItem.Name = "WorkForceToolStripMenuItem"
        Me.WorkForceToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.WorkForceToolStripMenuItem.Text = "WorkForce"
        '
        'WebConfigToolStripMenuItem
        '
        Me.WebConfigToolStripMenuItem.Name = "WebConfigToolStripMenuItem"
        Me.WebConfigToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.WebConfigToolStripMenuItem.Text = "Web Config"
        '
        'DepotPersonsToolStripMenuItem
        '
        Me.DepotPersonsToolStripMenuItem.Name = "DepotPersonsToolStripMenuItem"
        Me.DepotPersonsToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.DepotPersonsToolStripMenuItem.Text = "Depot-Persons"
        '
        'SQLToolboxToolStripMenuItem
        '
        Me.SQLToolboxToolStripMenuItem.Name = "SQLToolboxToolStripMenuItem"
        Me.SQLToolboxToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SQLToolboxToolStripMenuItem.Text = "SQL Toolbox"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(68, 20)
        Me.WindowsMenu.Text = "&Windows"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(165, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'WorkToolStripMenuItem
        '
        Me.WorkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewJobsToolStripMenuItem, Me.CompletedJobsToolStripMenuItem, Me.JobImportToolStripMenuItem, Me.WorkDayCalendarToolStripMenuItem, Me.NoticeLettersToolStripMenuItem, Me.ExternalFunctionsToolStripMenuItem, Me.ActiveJobcardToolStripMenuItem})
        Me.WorkToolStripMenuItem.Name = "WorkToolStripMenuItem"
        Me.WorkToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.WorkToolStripMenuItem.Text = "Work&flow"
        '
        'NewJobsToolStripMenuItem
        '
        Me.NewJobsToolStripMenuItem.Name = "NewJobsToolStripMenuItem"
        Me.NewJobsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.NewJobsToolStripMenuItem.Text = "New Jobs"
        '
        'CompletedJobsToolStripMenuItem
        '
        Me.CompletedJobsToolStripMenuItem.Name = "CompletedJobsToolStripMenuItem"
        Me.CompletedJobsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.CompletedJobsToolStripMenuItem.Text = "Completed Jobs"
        '
        'JobImportToolStripMenuItem
        '
        Me.JobImportToolStripMenuItem.Name = "JobImportToolStripMenuItem"
        Me.JobImportToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.JobImportToolStripMenuItem.Text = "Job Import"
        '
        'WorkDayCalendarToolStripMenuItem
        '
        Me.WorkDayCalendarToolStripMenuItem.Name = "WorkDayCalendarToolStripMenuItem"
        Me.WorkDayCalendarToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.WorkDayCalendarToolStripMenuItem.Text = "WorkDay Calendar"
        '
        'NoticeLettersToolStripMenuItem
        '
        Me.NoticeLettersToolStripMenuItem.Name = "NoticeLettersToolStripMenuItem"
        Me.NoticeLettersToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.NoticeLettersToolStripMenuItem.Text = "Notice Letters"
        '
        'ExternalFunctionsToolStripMenuItem
        '
        Me.ExternalFunctionsToolStripMenuItem.Name = "ExternalFunctionsToolStripMenuItem"
        Me.ExternalFunctionsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ExternalFunctionsToolStripMenuItem.Text = "External Functions"
        '
        'ActiveJobcardToolStripMenuItem
        '
        Me.ActiveJobcardToolStripMenuItem.Name = "ActiveJobcardToolStripMenuItem"
        Me.ActiveJobcardToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ActiveJobcardToolStripMenuItem.Text = "Active Jobcard"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMeasure, Me.ToolWorkforce, Me.ToolCalender, Me.ToolTemplate, Me.ToolFlow, Me.ToolActivtyDefs, Me.ToolProjectDesign, Me.ToolMap, Me.ToolJobList, Me.ToolWeb, Me.ToolStripSeparator1, Me.ToolExport, Me.ToolGPS, Me.LblWorkGroup})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(820, 39)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolMeasure
        '
        Me.ToolMeasure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolMeasure.Image = CType(resources.GetObject("ToolMeasure.Image"), System.Drawing.Image)
        Me.ToolMeasure.ImageTransparentColor = System.Drawing.SystemColors.Control
        Me.ToolMeasure.Name = "ToolMeasure"
        Me.ToolMeasure.Size = New System.Drawing.Size(36, 36)
        Me.ToolMeasure.Text = "Measurement Criteria"
        '
        'ToolWorkforce
        '
        Me.ToolWorkforce.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolWorkforce.Image = CType(resources.GetObject("ToolWorkforce.Image"), System.Drawing.Image)
        Me.ToolWorkforce.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolWorkforce.Name = "ToolWorkforce"
        Me.ToolWorkforce.Size = New System.Drawing.Size(36, 36)
        Me.ToolWorkforce.Text = "Configure Workforce"
        '
        'ToolCalender
        '
        Me.ToolCalender.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolCalender.Image = CType(resources.GetObject("ToolCalender.Image"), System.Drawing.Image)
        Me.ToolCalender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCalender.Name = "ToolCalender"
        Me.ToolCalender.Size = New System.Drawing.Size(36, 36)
        Me.ToolCalender.Text = "Work Day Calendar"
        '
        'ToolTemplate
        '
        Me.ToolTemplate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolTemplate.Image = CType(resources.GetObject("ToolTemplate.Image"), System.Drawing.Image)
        Me.ToolTemplate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolTemplate.Name = "ToolTemplate"
        Me.ToolTemplate.Size = New System.Drawing.Size(36, 36)
        Me.ToolTemplate.Text = "Job card design"
        '
        'ToolFlow
        '
        Me.ToolFlow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFlow.Image = CType(resources.GetObject("ToolFlow.Image"), System.Drawing.Image)
        Me.ToolFlow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFlow.Name = "ToolFlow"
        Me.ToolFlow.Size = New System.Drawing.Size(36, 36)
        Me.ToolFlow.Text = "Business rules"
        '
        'ToolActivtyDefs
        '
        Me.ToolActivtyDefs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolActivtyDefs.Image = CType(resources.GetObject("ToolActivtyDefs.Image"), System.Drawing.Image)
        Me.ToolActivtyDefs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolActivtyDefs.Name = "ToolActivtyDefs"
        Me.ToolActivtyDefs.Size = New System.Drawing.Size(36, 36)
        Me.ToolActivtyDefs.Text = "Project Activity Definition"
        '
        'ToolProjectDesign
        '
        Me.ToolProjectDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolProjectDesign.Image = CType(resources.GetObject("ToolProjectDesign.Image"), System.Drawing.Image)
        Me.ToolProjectDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolProjectDesign.Name = "ToolProjectDesign"
        Me.ToolProjectDesign.Size = New System.Drawing.Size(36, 36)
        Me.ToolProjectDesign.Text = "Project Design"
        '
        'ToolMap
        '
        Me.ToolMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolMap.Image = CType(resources.GetObject("ToolMap.Image"), System.Drawing.Image)
        Me.ToolMap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolMap.Name = "ToolMap"
        Me.ToolMap.Size = New System.Drawing.Size(36, 36)
        Me.ToolMap.Text = "Zones"
        '
        'ToolJobList
        '
        Me.ToolJobList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolJobList.Image = CType(resources.GetObject("ToolJobList.Image"), System.Drawing.Image)
        Me.ToolJobList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolJobList.Name = "ToolJobList"
        Me.ToolJobList.Size = New System.Drawing.Size(36, 36)
        Me.ToolJobList.Text = "New Jobs"
        '
        'ToolWeb
        '
        Me.ToolWeb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolWeb.Image = CType(resources.GetObject("ToolWeb.Image"), System.Drawing.Image)
        Me.ToolWeb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolWeb.Name = "ToolWeb"
        Me.ToolWeb.Size = New System.Drawing.Size(36, 36)
        Me.ToolWeb.Text = "Login as Web user"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolExport
        '
        Me.ToolExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolExport.Image = CType(resources.GetObject("ToolExport.Image"), System.Drawing.Image)
        Me.ToolExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolExport.Name = "ToolExport"
        Me.ToolExport.Size = New System.Drawing.Size(36, 36)
        Me.ToolExport.Text = "Completed Jobs"
        '
        'ToolGPS
        '
        Me.ToolGPS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolGPS.Image = CType(resources.GetObject("ToolGPS.Image"), System.Drawing.Image)
        Me.ToolGPS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolGPS.Name = "ToolGPS"
        Me.ToolGPS.Size = New System.Drawing.Size(36, 36)
        Me.ToolGPS.Text = "No GPS Jobs"
        '
        'LblWorkGroup
        '
        Me.LblWorkGroup.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LblWorkGroup.Name = "LblWorkGroup"
        Me.LblWorkGroup.Size = New System.Drawing.Size(68, 36)
        Me.LblWorkGroup.Text = "WorkGroup"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblMsg})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(820, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'lblMsg
        '
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(39, 17)
        Me.lblMsg.Text = "Status"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "PSPfill.gif")
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(820, 393)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMDI"
        Me.Text = "GALNENIA Taskforce"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JobcardTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusinessRulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Startup As System.Windows.Forms.Timer
    Friend WithEvents MapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkForceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewJobsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolJobList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTemplate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolFlow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolWorkforce As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents CompletedJobsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JobImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    Friend WithEvents DepotPersonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkDayCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoticeLettersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoteDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExternalFunctionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActiveJobcardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMeasure As System.Windows.Forms.ToolStripButton
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolCalender As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolGPS As System.Windows.Forms.ToolStripButton
    Friend WithEvents SQLToolboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolActivtyDefs As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolProjectDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataDestinationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblWorkGroup As System.Windows.Forms.ToolStripLabel
End Class
