<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cmdPersonResp = New System.Windows.Forms.Button()
        Me.CmdLetters = New System.Windows.Forms.Button()
        Me.cmdAddOption = New System.Windows.Forms.Button()
        Me.cmdDiagram = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSaveJobTypes = New System.Windows.Forms.Button()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.cmdAddJobType = New System.Windows.Forms.Button()
        Me.cmdAddHeader = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GridJT = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.GridTemplate = New NewRowGrid()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridOptions = New NewRowGrid()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.cmdNewRule = New System.Windows.Forms.Button()
        Me.GridRules = New NewRowGrid()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.GridJT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.GridTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.GridRules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdPersonResp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CmdLetters)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdAddOption)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdDiagram)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSaveJobTypes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LblInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdAddJobType)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdAddHeader)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(905, 445)
        Me.SplitContainer1.SplitterDistance = 74
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdPersonResp
        '
        Me.cmdPersonResp.Location = New System.Drawing.Point(316, 13)
        Me.cmdPersonResp.Name = "cmdPersonResp"
        Me.cmdPersonResp.Size = New System.Drawing.Size(100, 42)
        Me.cmdPersonResp.TabIndex = 12
        Me.cmdPersonResp.Text = "Personnel Responsibilities"
        Me.cmdPersonResp.UseVisualStyleBackColor = True
        '
        'CmdLetters
        '
        Me.CmdLetters.Location = New System.Drawing.Point(210, 12)
        Me.CmdLetters.Name = "CmdLetters"
        Me.CmdLetters.Size = New System.Drawing.Size(100, 42)
        Me.CmdLetters.TabIndex = 11
        Me.CmdLetters.Text = "Letter and Email Templates"
        Me.CmdLetters.UseVisualStyleBackColor = True
        '
        'cmdAddOption
        '
        Me.cmdAddOption.Location = New System.Drawing.Point(701, 14)
        Me.cmdAddOption.Name = "cmdAddOption"
        Me.cmdAddOption.Size = New System.Drawing.Size(93, 43)
        Me.cmdAddOption.TabIndex = 3
        Me.cmdAddOption.Text = "Add Choice field Option"
        Me.cmdAddOption.UseVisualStyleBackColor = True
        '
        'cmdDiagram
        '
        Me.cmdDiagram.Location = New System.Drawing.Point(800, 12)
        Me.cmdDiagram.Name = "cmdDiagram"
        Me.cmdDiagram.Size = New System.Drawing.Size(93, 44)
        Me.cmdDiagram.TabIndex = 10
        Me.cmdDiagram.Text = "Jobcard Flow Diagram ..."
        Me.cmdDiagram.UseVisualStyleBackColor = True
        Me.cmdDiagram.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(533, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Types:"
        '
        'cmdSaveJobTypes
        '
        Me.cmdSaveJobTypes.Location = New System.Drawing.Point(111, 12)
        Me.cmdSaveJobTypes.Name = "cmdSaveJobTypes"
        Me.cmdSaveJobTypes.Size = New System.Drawing.Size(93, 44)
        Me.cmdSaveJobTypes.TabIndex = 5
        Me.cmdSaveJobTypes.Text = "Save Changes"
        Me.cmdSaveJobTypes.UseVisualStyleBackColor = True
        '
        'LblInfo
        '
        Me.LblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInfo.Location = New System.Drawing.Point(584, 12)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(94, 59)
        Me.LblInfo.TabIndex = 3
        Me.LblInfo.Text = "T = Textbox"
        '
        'cmdAddJobType
        '
        Me.cmdAddJobType.Location = New System.Drawing.Point(12, 12)
        Me.cmdAddJobType.Name = "cmdAddJobType"
        Me.cmdAddJobType.Size = New System.Drawing.Size(93, 44)
        Me.cmdAddJobType.TabIndex = 4
        Me.cmdAddJobType.Text = "Add New Jobcard Type"
        Me.cmdAddJobType.UseVisualStyleBackColor = True
        '
        'cmdAddHeader
        '
        Me.cmdAddHeader.Location = New System.Drawing.Point(434, 12)
        Me.cmdAddHeader.Name = "cmdAddHeader"
        Me.cmdAddHeader.Size = New System.Drawing.Size(93, 44)
        Me.cmdAddHeader.TabIndex = 0
        Me.cmdAddHeader.Text = "Add Field Header"
        Me.cmdAddHeader.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GridJT)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(905, 367)
        Me.SplitContainer2.SplitterDistance = 366
        Me.SplitContainer2.TabIndex = 0
        '
        'GridJT
        '
        Me.GridJT.AllowUserToAddRows = False
        Me.GridJT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridJT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column7, Me.Column13, Me.Column14})
        Me.GridJT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridJT.Location = New System.Drawing.Point(0, 20)
        Me.GridJT.MultiSelect = False
        Me.GridJT.Name = "GridJT"
        Me.GridJT.Size = New System.Drawing.Size(366, 347)
        Me.GridJT.TabIndex = 1
        '
        'Column8
        '
        Me.Column8.HeaderText = "ID"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 40
        '
        'Column7
        '
        Me.Column7.HeaderText = "Task Name"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 120
        '
        'Column13
        '
        Me.Column13.HeaderText = "Is Field"
        Me.Column13.Name = "Column13"
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column13.Width = 70
        '
        'Column14
        '
        Me.Column14.HeaderText = "Minutes"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 70
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(366, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "Task Names"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TextBox2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox3)
        Me.SplitContainer3.Size = New System.Drawing.Size(535, 367)
        Me.SplitContainer3.SplitterDistance = 164
        Me.SplitContainer3.TabIndex = 0
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 20)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer5.Size = New System.Drawing.Size(535, 144)
        Me.SplitContainer5.SplitterDistance = 25
        Me.SplitContainer5.TabIndex = 2
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.GridTemplate)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.GridOptions)
        Me.SplitContainer6.Panel2.Controls.Add(Me.TextBox4)
        Me.SplitContainer6.Size = New System.Drawing.Size(506, 144)
        Me.SplitContainer6.SplitterDistance = 294
        Me.SplitContainer6.TabIndex = 0
        '
        'GridTemplate
        '
        Me.GridTemplate.AllowUserToAddRows = False
        Me.GridTemplate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridTemplate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column15, Me.Column10, Me.Column12, Me.Column11, Me.Column16})
        Me.GridTemplate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridTemplate.Location = New System.Drawing.Point(0, 0)
        Me.GridTemplate.MultiSelect = False
        Me.GridTemplate.Name = "GridTemplate"
        Me.GridTemplate.Size = New System.Drawing.Size(294, 144)
        Me.GridTemplate.TabIndex = 0
        '
        'Column9
        '
        Me.Column9.HeaderText = "JobTypeID"
        Me.Column9.Name = "Column9"
        Me.Column9.Visible = False
        '
        'Column15
        '
        Me.Column15.HeaderText = "HeaderID"
        Me.Column15.Name = "Column15"
        Me.Column15.Visible = False
        '
        'Column10
        '
        Me.Column10.HeaderText = "Header"
        Me.Column10.Name = "Column10"
        '
        'Column12
        '
        DataGridViewCellStyle2.NullValue = "0"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column12.HeaderText = "Page"
        Me.Column12.MaxInputLength = 2
        Me.Column12.Name = "Column12"
        Me.Column12.ToolTipText = "Page number 1, 2 ... of jobcard"
        Me.Column12.Width = 40
        '
        'Column11
        '
        Me.Column11.HeaderText = "Type"
        Me.Column11.Items.AddRange(New Object() {"T", "N", "C", "L"})
        Me.Column11.Name = "Column11"
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column11.Width = 40
        '
        'Column16
        '
        Me.Column16.HeaderText = "Rank"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 50
        '
        'GridOptions
        '
        Me.GridOptions.AllowUserToAddRows = False
        Me.GridOptions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridOptions.Location = New System.Drawing.Point(0, 20)
        Me.GridOptions.Name = "GridOptions"
        Me.GridOptions.Size = New System.Drawing.Size(208, 124)
        Me.GridOptions.TabIndex = 2
        '
        'TextBox4
        '
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox4.Location = New System.Drawing.Point(0, 0)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(208, 20)
        Me.TextBox4.TabIndex = 1
        Me.TextBox4.Text = "Options"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox2.Location = New System.Drawing.Point(0, 0)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(535, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "Jobcard Template (Page 0 is the front page)"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 20)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.cmdNewRule)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.GridRules)
        Me.SplitContainer4.Size = New System.Drawing.Size(535, 179)
        Me.SplitContainer4.SplitterDistance = 65
        Me.SplitContainer4.TabIndex = 2
        '
        'cmdNewRule
        '
        Me.cmdNewRule.Location = New System.Drawing.Point(3, 6)
        Me.cmdNewRule.Name = "cmdNewRule"
        Me.cmdNewRule.Size = New System.Drawing.Size(61, 58)
        Me.cmdNewRule.TabIndex = 7
        Me.cmdNewRule.Text = "Add New Page Rule ..."
        Me.cmdNewRule.UseVisualStyleBackColor = True
        '
        'GridRules
        '
        Me.GridRules.AllowUserToAddRows = False
        Me.GridRules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridRules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2, Me.Column5, Me.Column17, Me.Column6, Me.Column4, Me.Column18})
        Me.GridRules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridRules.Location = New System.Drawing.Point(0, 0)
        Me.GridRules.Name = "GridRules"
        Me.GridRules.Size = New System.Drawing.Size(466, 179)
        Me.GridRules.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Job Type"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        Me.Column1.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "HeaderID"
        Me.Column3.Name = "Column3"
        Me.Column3.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "Jump from Page"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column5
        '
        Me.Column5.HeaderText = "To Page"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 40
        '
        'Column17
        '
        Me.Column17.HeaderText = "If value of field"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 80
        '
        'Column6
        '
        Me.Column6.HeaderText = "Check method"
        Me.Column6.Items.AddRange(New Object() {"Equals", "Contains", "StartsWith", "EndsWith", "NotEquals", "LessThan", "MoreThan", "ShorterThan", "LongerThan", "Always"})
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column6.Width = 80
        '
        'Column4
        '
        Me.Column4.HeaderText = "Has value of"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 70
        '
        'Column18
        '
        Me.Column18.HeaderText = "Rank"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 50
        '
        'TextBox3
        '
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox3.Location = New System.Drawing.Point(0, 0)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(535, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.Text = "Jobcard Page Rules"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(905, 445)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Form1"
        Me.Text = "Jobcard Templates"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.GridJT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        Me.SplitContainer6.ResumeLayout(False)
        CType(Me.GridTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.GridRules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents GridRules As NewRowGrid
    Friend WithEvents cmdNewRule As System.Windows.Forms.Button
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents GridJT As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents GridTemplate As NewRowGrid
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GridOptions As NewRowGrid
    Friend WithEvents cmdAddHeader As System.Windows.Forms.Button
    Friend WithEvents cmdAddOption As System.Windows.Forms.Button
    Friend WithEvents cmdSaveJobTypes As System.Windows.Forms.Button
    Friend WithEvents cmdAddJobType As System.Windows.Forms.Button
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDiagram As System.Windows.Forms.Button
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdLetters As System.Windows.Forms.Button
    Friend WithEvents cmdPersonResp As System.Windows.Forms.Button
End Class
