<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewJobs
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
        Me.SelectedBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RowsBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckReqDate = New System.Windows.Forms.CheckBox()
        Me.cmdComplete = New System.Windows.Forms.Button()
        Me.CmdPrintList = New System.Windows.Forms.Button()
        Me.cmdActiveJobcard = New System.Windows.Forms.Button()
        Me.cmdEmailSMS = New System.Windows.Forms.Button()
        Me.cmdPrintLetters = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdAssign = New System.Windows.Forms.Button()
        Me.cmdReSchedule = New System.Windows.Forms.Button()
        Me.cmdShowJob = New System.Windows.Forms.Button()
        Me.PersonsList = New System.Windows.Forms.ComboBox()
        Me.TypeList = New System.Windows.Forms.ComboBox()
        Me.cmdReload = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Grid3 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextHeader1 = New System.Windows.Forms.TextBox()
        Me.Grid2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TextHeader2 = New System.Windows.Forms.TextBox()
        Me.cmdCalcZones = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCalcZones)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SelectedBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RowsBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckReqDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdComplete)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CmdPrintList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdActiveJobcard)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdEmailSMS)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdPrintLetters)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdPrint)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdDelete)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdAssign)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdReSchedule)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdShowJob)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PersonsList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TypeList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdReload)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(962, 394)
        Me.SplitContainer1.SplitterDistance = 81
        Me.SplitContainer1.TabIndex = 0
        '
        'SelectedBox
        '
        Me.SelectedBox.Location = New System.Drawing.Point(908, 14)
        Me.SelectedBox.Name = "SelectedBox"
        Me.SelectedBox.ReadOnly = True
        Me.SelectedBox.Size = New System.Drawing.Size(42, 20)
        Me.SelectedBox.TabIndex = 47
        Me.SelectedBox.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(850, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Selected:"
        '
        'RowsBox
        '
        Me.RowsBox.Location = New System.Drawing.Point(787, 14)
        Me.RowsBox.Name = "RowsBox"
        Me.RowsBox.ReadOnly = True
        Me.RowsBox.Size = New System.Drawing.Size(42, 20)
        Me.RowsBox.TabIndex = 45
        Me.RowsBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(744, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Rows:"
        '
        'CheckReqDate
        '
        Me.CheckReqDate.AutoSize = True
        Me.CheckReqDate.Location = New System.Drawing.Point(589, 14)
        Me.CheckReqDate.Name = "CheckReqDate"
        Me.CheckReqDate.Size = New System.Drawing.Size(105, 17)
        Me.CheckReqDate.TabIndex = 43
        Me.CheckReqDate.Text = "Show future jobs"
        Me.CheckReqDate.UseVisualStyleBackColor = True
        '
        'cmdComplete
        '
        Me.cmdComplete.Location = New System.Drawing.Point(609, 39)
        Me.cmdComplete.Name = "cmdComplete"
        Me.cmdComplete.Size = New System.Drawing.Size(81, 40)
        Me.cmdComplete.TabIndex = 42
        Me.cmdComplete.Text = "Set Completed"
        Me.cmdComplete.UseVisualStyleBackColor = True
        '
        'CmdPrintList
        '
        Me.CmdPrintList.Location = New System.Drawing.Point(522, 39)
        Me.CmdPrintList.Name = "CmdPrintList"
        Me.CmdPrintList.Size = New System.Drawing.Size(81, 40)
        Me.CmdPrintList.TabIndex = 41
        Me.CmdPrintList.Text = "Print List"
        Me.CmdPrintList.UseVisualStyleBackColor = True
        '
        'cmdActiveJobcard
        '
        Me.cmdActiveJobcard.Location = New System.Drawing.Point(868, 39)
        Me.cmdActiveJobcard.Name = "cmdActiveJobcard"
        Me.cmdActiveJobcard.Size = New System.Drawing.Size(82, 40)
        Me.cmdActiveJobcard.TabIndex = 40
        Me.cmdActiveJobcard.Text = "Active Job card"
        Me.cmdActiveJobcard.UseVisualStyleBackColor = True
        '
        'cmdEmailSMS
        '
        Me.cmdEmailSMS.Location = New System.Drawing.Point(435, 39)
        Me.cmdEmailSMS.Name = "cmdEmailSMS"
        Me.cmdEmailSMS.Size = New System.Drawing.Size(81, 40)
        Me.cmdEmailSMS.TabIndex = 39
        Me.cmdEmailSMS.Text = "Emails and SMS"
        Me.cmdEmailSMS.UseVisualStyleBackColor = True
        '
        'cmdPrintLetters
        '
        Me.cmdPrintLetters.Location = New System.Drawing.Point(351, 39)
        Me.cmdPrintLetters.Name = "cmdPrintLetters"
        Me.cmdPrintLetters.Size = New System.Drawing.Size(81, 40)
        Me.cmdPrintLetters.TabIndex = 38
        Me.cmdPrintLetters.Text = "Print Selected Letters"
        Me.cmdPrintLetters.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(264, 39)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(81, 40)
        Me.cmdPrint.TabIndex = 37
        Me.cmdPrint.Text = "Print Selected Job Cards"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(177, 39)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(81, 40)
        Me.cmdDelete.TabIndex = 36
        Me.cmdDelete.Text = "Delete Jobs"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdAssign
        '
        Me.cmdAssign.Location = New System.Drawing.Point(9, 39)
        Me.cmdAssign.Name = "cmdAssign"
        Me.cmdAssign.Size = New System.Drawing.Size(75, 40)
        Me.cmdAssign.TabIndex = 35
        Me.cmdAssign.Text = "Assign ..."
        Me.cmdAssign.UseVisualStyleBackColor = True
        '
        'cmdReSchedule
        '
        Me.cmdReSchedule.Location = New System.Drawing.Point(90, 39)
        Me.cmdReSchedule.Name = "cmdReSchedule"
        Me.cmdReSchedule.Size = New System.Drawing.Size(81, 40)
        Me.cmdReSchedule.TabIndex = 34
        Me.cmdReSchedule.Text = "Re-Schedule"
        Me.cmdReSchedule.UseVisualStyleBackColor = True
        '
        'cmdShowJob
        '
        Me.cmdShowJob.Location = New System.Drawing.Point(780, 39)
        Me.cmdShowJob.Name = "cmdShowJob"
        Me.cmdShowJob.Size = New System.Drawing.Size(82, 40)
        Me.cmdShowJob.TabIndex = 33
        Me.cmdShowJob.Text = "Show Job card"
        Me.cmdShowJob.UseVisualStyleBackColor = True
        '
        'PersonsList
        '
        Me.PersonsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PersonsList.FormattingEnabled = True
        Me.PersonsList.Location = New System.Drawing.Point(335, 12)
        Me.PersonsList.Name = "PersonsList"
        Me.PersonsList.Size = New System.Drawing.Size(239, 21)
        Me.PersonsList.TabIndex = 32
        '
        'TypeList
        '
        Me.TypeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeList.FormattingEnabled = True
        Me.TypeList.Location = New System.Drawing.Point(90, 12)
        Me.TypeList.Name = "TypeList"
        Me.TypeList.Size = New System.Drawing.Size(239, 21)
        Me.TypeList.TabIndex = 31
        '
        'cmdReload
        '
        Me.cmdReload.Location = New System.Drawing.Point(9, 10)
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.Size = New System.Drawing.Size(75, 23)
        Me.cmdReload.TabIndex = 30
        Me.cmdReload.Text = "Reload"
        Me.cmdReload.UseVisualStyleBackColor = True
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
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(962, 309)
        Me.SplitContainer3.SplitterDistance = 576
        Me.SplitContainer3.TabIndex = 0
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.ReadOnly = True
        Me.Grid1.Size = New System.Drawing.Size(576, 309)
        Me.Grid1.TabIndex = 0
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
        Me.SplitContainer4.Panel1.Controls.Add(Me.TextHeader1)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.Grid2)
        Me.SplitContainer4.Panel2.Controls.Add(Me.TextHeader2)
        Me.SplitContainer4.Size = New System.Drawing.Size(382, 309)
        Me.SplitContainer4.SplitterDistance = 197
        Me.SplitContainer4.TabIndex = 0
        '
        'Grid3
        '
        Me.Grid3.AllowUserToAddRows = False
        Me.Grid3.AllowUserToDeleteRows = False
        Me.Grid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.Grid3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid3.Location = New System.Drawing.Point(0, 20)
        Me.Grid3.Name = "Grid3"
        Me.Grid3.ReadOnly = True
        Me.Grid3.Size = New System.Drawing.Size(197, 289)
        Me.Grid3.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Header"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "Value"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 70
        '
        'TextHeader1
        '
        Me.TextHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextHeader1.Location = New System.Drawing.Point(0, 0)
        Me.TextHeader1.Name = "TextHeader1"
        Me.TextHeader1.ReadOnly = True
        Me.TextHeader1.Size = New System.Drawing.Size(197, 20)
        Me.TextHeader1.TabIndex = 2
        Me.TextHeader1.TabStop = False
        Me.TextHeader1.Text = "Jobcard Info"
        Me.TextHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Grid2
        '
        Me.Grid2.AllowUserToAddRows = False
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn1})
        Me.Grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid2.Location = New System.Drawing.Point(0, 20)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.Size = New System.Drawing.Size(181, 289)
        Me.Grid2.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Visible"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.Width = 40
        '
        'TextHeader2
        '
        Me.TextHeader2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextHeader2.Location = New System.Drawing.Point(0, 0)
        Me.TextHeader2.Name = "TextHeader2"
        Me.TextHeader2.ReadOnly = True
        Me.TextHeader2.Size = New System.Drawing.Size(181, 20)
        Me.TextHeader2.TabIndex = 1
        Me.TextHeader2.TabStop = False
        Me.TextHeader2.Text = "Visible Columns"
        Me.TextHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdCalcZones
        '
        Me.cmdCalcZones.Location = New System.Drawing.Point(693, 39)
        Me.cmdCalcZones.Name = "cmdCalcZones"
        Me.cmdCalcZones.Size = New System.Drawing.Size(81, 40)
        Me.cmdCalcZones.TabIndex = 48
        Me.cmdCalcZones.Text = "Calculate Zones"
        Me.cmdCalcZones.UseVisualStyleBackColor = True
        '
        'frmNewJobs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 394)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmNewJobs"
        Me.Text = "New Jobs"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextHeader2 As System.Windows.Forms.TextBox
    Friend WithEvents Grid2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CheckReqDate As System.Windows.Forms.CheckBox
    Friend WithEvents cmdComplete As System.Windows.Forms.Button
    Friend WithEvents CmdPrintList As System.Windows.Forms.Button
    Friend WithEvents cmdActiveJobcard As System.Windows.Forms.Button
    Friend WithEvents cmdEmailSMS As System.Windows.Forms.Button
    Friend WithEvents cmdPrintLetters As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAssign As System.Windows.Forms.Button
    Friend WithEvents cmdReSchedule As System.Windows.Forms.Button
    Friend WithEvents cmdShowJob As System.Windows.Forms.Button
    Friend WithEvents PersonsList As System.Windows.Forms.ComboBox
    Friend WithEvents TypeList As System.Windows.Forms.ComboBox
    Friend WithEvents cmdReload As System.Windows.Forms.Button
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid3 As System.Windows.Forms.DataGridView
    Friend WithEvents TextHeader1 As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SelectedBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RowsBox As System.Windows.Forms.TextBox
    Friend WithEvents cmdCalcZones As System.Windows.Forms.Button

End Class
