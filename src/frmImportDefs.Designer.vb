<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportDefs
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
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdReload = New System.Windows.Forms.Button()
        Me.cmdAddField = New System.Windows.Forms.Button()
        Me.FieldList = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdAddDef = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Grid1 = New DeleteRowsGrid()
        Me.TextHeader1 = New System.Windows.Forms.TextBox()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.QueryBox = New System.Windows.Forms.TextBox()
        Me.Grid2 = New DeleteRowsGrid()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextHeader2 = New System.Windows.Forms.TextBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Grid3 = New DeleteRowsGrid()
        Me.TextHeader3 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdMapOnly = New System.Windows.Forms.Button()
        Me.LblFreq = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblSetName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdCreate = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Size = New System.Drawing.Size(967, 443)
        Me.SplitContainer1.SplitterDistance = 272
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdReload)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdAddField)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FieldList)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdSave)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdAddDef)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(967, 272)
        Me.SplitContainer2.SplitterDistance = 58
        Me.SplitContainer2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(527, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "..."
        '
        'cmdReload
        '
        Me.cmdReload.Location = New System.Drawing.Point(3, 3)
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.Size = New System.Drawing.Size(75, 31)
        Me.cmdReload.TabIndex = 5
        Me.cmdReload.Text = "Reload"
        Me.cmdReload.UseVisualStyleBackColor = True
        '
        'cmdAddField
        '
        Me.cmdAddField.Location = New System.Drawing.Point(721, 4)
        Me.cmdAddField.Name = "cmdAddField"
        Me.cmdAddField.Size = New System.Drawing.Size(97, 31)
        Me.cmdAddField.TabIndex = 4
        Me.cmdAddField.Text = "Add Field"
        Me.cmdAddField.UseVisualStyleBackColor = True
        '
        'FieldList
        '
        Me.FieldList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FieldList.FormattingEnabled = True
        Me.FieldList.Location = New System.Drawing.Point(527, 9)
        Me.FieldList.Name = "FieldList"
        Me.FieldList.Size = New System.Drawing.Size(188, 21)
        Me.FieldList.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(417, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "List of Fields to Map:"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(274, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(121, 31)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Update Changes"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdAddDef
        '
        Me.cmdAddDef.Location = New System.Drawing.Point(84, 3)
        Me.cmdAddDef.Name = "cmdAddDef"
        Me.cmdAddDef.Size = New System.Drawing.Size(184, 31)
        Me.cmdAddDef.TabIndex = 0
        Me.cmdAddDef.Text = "Add New Measurement Definition"
        Me.cmdAddDef.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Grid1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TextHeader1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer3.Size = New System.Drawing.Size(967, 210)
        Me.SplitContainer3.SplitterDistance = 467
        Me.SplitContainer3.TabIndex = 0
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column6, Me.DataGridViewTextBoxColumn4, Me.Column17})
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 20)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(467, 190)
        Me.Grid1.TabIndex = 4
        '
        'TextHeader1
        '
        Me.TextHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextHeader1.Location = New System.Drawing.Point(0, 0)
        Me.TextHeader1.Name = "TextHeader1"
        Me.TextHeader1.ReadOnly = True
        Me.TextHeader1.Size = New System.Drawing.Size(467, 20)
        Me.TextHeader1.TabIndex = 0
        Me.TextHeader1.TabStop = False
        Me.TextHeader1.Text = "Measurement Definition Names"
        Me.TextHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.SplitContainer6)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.Grid2)
        Me.SplitContainer5.Panel2.Controls.Add(Me.TextHeader2)
        Me.SplitContainer5.Size = New System.Drawing.Size(496, 210)
        Me.SplitContainer5.SplitterDistance = 73
        Me.SplitContainer5.TabIndex = 0
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.cmdTest)
        Me.SplitContainer6.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.QueryBox)
        Me.SplitContainer6.Size = New System.Drawing.Size(496, 73)
        Me.SplitContainer6.SplitterDistance = 64
        Me.SplitContainer6.TabIndex = 0
        '
        'cmdTest
        '
        Me.cmdTest.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdTest.Location = New System.Drawing.Point(0, 13)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(64, 53)
        Me.cmdTest.TabIndex = 1
        Me.cmdTest.Text = "Test Query <<<"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Query >>"
        '
        'QueryBox
        '
        Me.QueryBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueryBox.Location = New System.Drawing.Point(0, 0)
        Me.QueryBox.Multiline = True
        Me.QueryBox.Name = "QueryBox"
        Me.QueryBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.QueryBox.Size = New System.Drawing.Size(428, 73)
        Me.QueryBox.TabIndex = 0
        '
        'Grid2
        '
        Me.Grid2.AllowUserToAddRows = False
        Me.Grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.Grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid2.Location = New System.Drawing.Point(0, 20)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.Size = New System.Drawing.Size(496, 113)
        Me.Grid2.TabIndex = 4
        '
        'Column1
        '
        Me.Column1.HeaderText = "ImportDefNo"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "FieldNo"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Visible = False
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Job Card Field Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 130
        '
        'Column4
        '
        Me.Column4.HeaderText = "DataSet Column No"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "Translation Formula"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 135
        '
        'TextHeader2
        '
        Me.TextHeader2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextHeader2.Location = New System.Drawing.Point(0, 0)
        Me.TextHeader2.Name = "TextHeader2"
        Me.TextHeader2.ReadOnly = True
        Me.TextHeader2.Size = New System.Drawing.Size(496, 20)
        Me.TextHeader2.TabIndex = 3
        Me.TextHeader2.TabStop = False
        Me.TextHeader2.Text = "Field Mapping"
        Me.TextHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Grid3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.TextHeader3)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer4.Panel2.Controls.Add(Me.cmdMapOnly)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LblFreq)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblCount)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblSetName)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer4.Panel2.Controls.Add(Me.CmdCreate)
        Me.SplitContainer4.Size = New System.Drawing.Size(967, 167)
        Me.SplitContainer4.SplitterDistance = 703
        Me.SplitContainer4.TabIndex = 0
        '
        'Grid3
        '
        Me.Grid3.AllowUserToAddRows = False
        Me.Grid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid3.Location = New System.Drawing.Point(0, 20)
        Me.Grid3.Name = "Grid3"
        Me.Grid3.Size = New System.Drawing.Size(703, 147)
        Me.Grid3.TabIndex = 2
        '
        'TextHeader3
        '
        Me.TextHeader3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextHeader3.Location = New System.Drawing.Point(0, 0)
        Me.TextHeader3.Name = "TextHeader3"
        Me.TextHeader3.ReadOnly = True
        Me.TextHeader3.Size = New System.Drawing.Size(703, 20)
        Me.TextHeader3.TabIndex = 1
        Me.TextHeader3.TabStop = False
        Me.TextHeader3.Text = "Measured Dataset"
        Me.TextHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 83)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 39)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Cancel Existing Jobs"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdMapOnly
        '
        Me.cmdMapOnly.Location = New System.Drawing.Point(7, 42)
        Me.cmdMapOnly.Name = "cmdMapOnly"
        Me.cmdMapOnly.Size = New System.Drawing.Size(97, 39)
        Me.cmdMapOnly.TabIndex = 5
        Me.cmdMapOnly.Text = "Map with Existing Jobs"
        Me.cmdMapOnly.UseVisualStyleBackColor = True
        '
        'LblFreq
        '
        Me.LblFreq.AutoSize = True
        Me.LblFreq.Location = New System.Drawing.Point(110, 21)
        Me.LblFreq.Name = "LblFreq"
        Me.LblFreq.Size = New System.Drawing.Size(91, 13)
        Me.LblFreq.TabIndex = 4
        Me.LblFreq.Text = "Frequency Notes:"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(7, 21)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(13, 13)
        Me.lblCount.TabIndex = 3
        Me.lblCount.Text = "0"
        '
        'lblSetName
        '
        Me.lblSetName.AutoSize = True
        Me.lblSetName.Location = New System.Drawing.Point(74, 4)
        Me.lblSetName.Name = "lblSetName"
        Me.lblSetName.Size = New System.Drawing.Size(19, 13)
        Me.lblSetName.TabIndex = 2
        Me.lblSetName.Text = "...."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Loaded Set:"
        '
        'CmdCreate
        '
        Me.CmdCreate.Location = New System.Drawing.Point(7, 125)
        Me.CmdCreate.Name = "CmdCreate"
        Me.CmdCreate.Size = New System.Drawing.Size(97, 39)
        Me.CmdCreate.TabIndex = 0
        Me.CmdCreate.Text = "Map, Cancel and Create New Jobs"
        Me.CmdCreate.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "No"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'Column6
        '
        Me.Column6.HeaderText = "DataDest Number"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Freq"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 40
        '
        'Column17
        '
        Me.Column17.HeaderText = "Query"
        Me.Column17.Name = "Column17"
        '
        'frmImportDefs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(967, 443)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmImportDefs"
        Me.Text = "Performance Measurement Definitions"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        Me.SplitContainer6.ResumeLayout(False)
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextHeader1 As System.Windows.Forms.TextBox
    Friend WithEvents TextHeader3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddDef As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid2 As DeleteRowsGrid
    Friend WithEvents TextHeader2 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents QueryBox As System.Windows.Forms.TextBox
    Friend WithEvents Grid3 As DeleteRowsGrid
    Friend WithEvents FieldList As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdAddField As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdReload As System.Windows.Forms.Button
    Friend WithEvents Grid1 As DeleteRowsGrid
    Friend WithEvents lblSetName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmdCreate As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents LblFreq As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdMapOnly As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
