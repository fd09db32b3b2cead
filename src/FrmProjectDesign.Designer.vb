<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProjectDesign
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.GridProjects = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeaderBox5 = New System.Windows.Forms.TextBox()
        Me.cmdGantt = New System.Windows.Forms.Button()
        Me.cmdAddActivity = New System.Windows.Forms.Button()
        Me.cmdNewProject = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckComplete = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSaveProject = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxDescript = New System.Windows.Forms.TextBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GridActivities = New DeleteRowsGrid()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.headerbox2 = New System.Windows.Forms.TextBox()
        Me.GridPrereqs = New System.Windows.Forms.DataGridView()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Headerbox3 = New System.Windows.Forms.TextBox()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.GridProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.GridActivities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridPrereqs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(952, 452)
        Me.SplitContainer1.SplitterDistance = 263
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.GridProjects)
        Me.SplitContainer4.Panel1.Controls.Add(Me.HeaderBox5)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.cmdGantt)
        Me.SplitContainer4.Panel2.Controls.Add(Me.cmdAddActivity)
        Me.SplitContainer4.Panel2.Controls.Add(Me.cmdNewProject)
        Me.SplitContainer4.Size = New System.Drawing.Size(263, 452)
        Me.SplitContainer4.SplitterDistance = 389
        Me.SplitContainer4.TabIndex = 0
        '
        'GridProjects
        '
        Me.GridProjects.AllowUserToAddRows = False
        Me.GridProjects.AllowUserToDeleteRows = False
        Me.GridProjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridProjects.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.GridProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridProjects.Location = New System.Drawing.Point(0, 20)
        Me.GridProjects.Name = "GridProjects"
        Me.GridProjects.ReadOnly = True
        Me.GridProjects.Size = New System.Drawing.Size(263, 369)
        Me.GridProjects.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "No"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = "Project Name"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 160
        '
        'HeaderBox5
        '
        Me.HeaderBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderBox5.Location = New System.Drawing.Point(0, 0)
        Me.HeaderBox5.Name = "HeaderBox5"
        Me.HeaderBox5.ReadOnly = True
        Me.HeaderBox5.Size = New System.Drawing.Size(263, 20)
        Me.HeaderBox5.TabIndex = 1
        Me.HeaderBox5.TabStop = False
        Me.HeaderBox5.Text = "Existing Projects"
        Me.HeaderBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdGantt
        '
        Me.cmdGantt.Location = New System.Drawing.Point(174, 14)
        Me.cmdGantt.Name = "cmdGantt"
        Me.cmdGantt.Size = New System.Drawing.Size(75, 37)
        Me.cmdGantt.TabIndex = 2
        Me.cmdGantt.Text = "Show Gantt Chart"
        Me.cmdGantt.UseVisualStyleBackColor = True
        '
        'cmdAddActivity
        '
        Me.cmdAddActivity.Location = New System.Drawing.Point(93, 14)
        Me.cmdAddActivity.Name = "cmdAddActivity"
        Me.cmdAddActivity.Size = New System.Drawing.Size(75, 37)
        Me.cmdAddActivity.TabIndex = 0
        Me.cmdAddActivity.Text = "Add Activity to Project"
        Me.cmdAddActivity.UseVisualStyleBackColor = True
        '
        'cmdNewProject
        '
        Me.cmdNewProject.Location = New System.Drawing.Point(12, 14)
        Me.cmdNewProject.Name = "cmdNewProject"
        Me.cmdNewProject.Size = New System.Drawing.Size(75, 37)
        Me.cmdNewProject.TabIndex = 1
        Me.cmdNewProject.Text = "Create New Project ..."
        Me.cmdNewProject.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(685, 452)
        Me.SplitContainer2.SplitterDistance = 401
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer5.Panel1.Controls.Add(Me.CheckComplete)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer5.Panel1.Controls.Add(Me.cmdSaveProject)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox8)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox5)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox2)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox7)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox3)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox1)
        Me.SplitContainer5.Panel1.Controls.Add(Me.TextBox9)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label3)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.TextBoxDescript)
        Me.SplitContainer5.Size = New System.Drawing.Size(401, 452)
        Me.SplitContainer5.SplitterDistance = 214
        Me.SplitContainer5.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label10.Location = New System.Drawing.Point(0, 201)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Project Description"
        '
        'CheckComplete
        '
        Me.CheckComplete.AutoSize = True
        Me.CheckComplete.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckComplete.Location = New System.Drawing.Point(234, 169)
        Me.CheckComplete.Name = "CheckComplete"
        Me.CheckComplete.Size = New System.Drawing.Size(159, 17)
        Me.CheckComplete.TabIndex = 21
        Me.CheckComplete.Text = "Project has been Completed"
        Me.CheckComplete.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project Number:"
        '
        'cmdSaveProject
        '
        Me.cmdSaveProject.Location = New System.Drawing.Point(293, 11)
        Me.cmdSaveProject.Name = "cmdSaveProject"
        Me.cmdSaveProject.Size = New System.Drawing.Size(101, 35)
        Me.cmdSaveProject.TabIndex = 20
        Me.cmdSaveProject.Text = "Save Changes"
        Me.cmdSaveProject.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(293, 108)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(101, 20)
        Me.TextBox8.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Date Created:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(211, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Link Field 3"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(211, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 31)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Link Field 1 (Complex ID)"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(94, 134)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(101, 20)
        Me.TextBox5.TabIndex = 15
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(94, 82)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(101, 20)
        Me.TextBox4.TabIndex = 5
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(94, 53)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(300, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Project Name:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(293, 82)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(101, 20)
        Me.TextBox7.TabIndex = 17
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(94, 108)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(101, 20)
        Me.TextBox3.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 30)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Planned Start Date:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(94, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(101, 20)
        Me.TextBox1.TabIndex = 2
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(293, 134)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(101, 20)
        Me.TextBox9.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(212, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Link Field 2:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Created By:"
        '
        'TextBoxDescript
        '
        Me.TextBoxDescript.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDescript.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxDescript.Multiline = True
        Me.TextBoxDescript.Name = "TextBoxDescript"
        Me.TextBoxDescript.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescript.Size = New System.Drawing.Size(401, 234)
        Me.TextBoxDescript.TabIndex = 14
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GridActivities)
        Me.SplitContainer3.Panel1.Controls.Add(Me.headerbox2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.GridPrereqs)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Headerbox3)
        Me.SplitContainer3.Size = New System.Drawing.Size(280, 452)
        Me.SplitContainer3.SplitterDistance = 272
        Me.SplitContainer3.TabIndex = 0
        '
        'GridActivities
        '
        Me.GridActivities.AllowUserToAddRows = False
        Me.GridActivities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridActivities.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.GridActivities.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridActivities.Location = New System.Drawing.Point(0, 20)
        Me.GridActivities.Name = "GridActivities"
        Me.GridActivities.Size = New System.Drawing.Size(280, 252)
        Me.GridActivities.TabIndex = 2
        '
        'Column3
        '
        Me.Column3.HeaderText = "Pnumber"
        Me.Column3.Name = "Column3"
        Me.Column3.Visible = False
        '
        'Column4
        '
        Me.Column4.HeaderText = "A-Code"
        Me.Column4.Name = "Column4"
        Me.Column4.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "Activity"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 160
        '
        'Column6
        '
        Me.Column6.HeaderText = "Order"
        Me.Column6.Name = "Column6"
        Me.Column6.Visible = False
        Me.Column6.Width = 40
        '
        'Column7
        '
        Me.Column7.HeaderText = "Days"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 50
        '
        'headerbox2
        '
        Me.headerbox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.headerbox2.Location = New System.Drawing.Point(0, 0)
        Me.headerbox2.Name = "headerbox2"
        Me.headerbox2.ReadOnly = True
        Me.headerbox2.Size = New System.Drawing.Size(280, 20)
        Me.headerbox2.TabIndex = 1
        Me.headerbox2.TabStop = False
        Me.headerbox2.Text = "Project Activities"
        Me.headerbox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GridPrereqs
        '
        Me.GridPrereqs.AllowUserToAddRows = False
        Me.GridPrereqs.AllowUserToDeleteRows = False
        Me.GridPrereqs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridPrereqs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17})
        Me.GridPrereqs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPrereqs.Location = New System.Drawing.Point(0, 20)
        Me.GridPrereqs.Name = "GridPrereqs"
        Me.GridPrereqs.ReadOnly = True
        Me.GridPrereqs.Size = New System.Drawing.Size(280, 156)
        Me.GridPrereqs.TabIndex = 5
        '
        'Column13
        '
        Me.Column13.HeaderText = "ProjectNo"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Visible = False
        '
        'Column14
        '
        Me.Column14.HeaderText = "A-code"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Visible = False
        '
        'Column15
        '
        Me.Column15.HeaderText = "Milestonecode"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Visible = False
        '
        'Column16
        '
        Me.Column16.HeaderText = "Unresolved Prerequisites"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 220
        '
        'Column17
        '
        Me.Column17.HeaderText = "FromActivity"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Visible = False
        Me.Column17.Width = 50
        '
        'Headerbox3
        '
        Me.Headerbox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Headerbox3.Location = New System.Drawing.Point(0, 0)
        Me.Headerbox3.Name = "Headerbox3"
        Me.Headerbox3.ReadOnly = True
        Me.Headerbox3.Size = New System.Drawing.Size(280, 20)
        Me.Headerbox3.TabIndex = 3
        Me.Headerbox3.TabStop = False
        Me.Headerbox3.Text = "Unresolved Prerequisites"
        Me.Headerbox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Headerbox3.Visible = False
        '
        'FrmProjectDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 452)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FrmProjectDesign"
        Me.Text = "Project Design"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.GridProjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.GridActivities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridPrereqs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GridProjects As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdAddActivity As System.Windows.Forms.Button
    Friend WithEvents headerbox2 As System.Windows.Forms.TextBox
    Friend WithEvents GridActivities As DeleteRowsGrid
    Friend WithEvents cmdNewProject As System.Windows.Forms.Button
    Friend WithEvents HeaderBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescript As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveProject As System.Windows.Forms.Button
    Friend WithEvents Headerbox3 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdGantt As System.Windows.Forms.Button
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckComplete As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents GridPrereqs As System.Windows.Forms.DataGridView
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
