<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportvb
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmdMakenew = New System.Windows.Forms.Button
        Me.CheckShowDone = New System.Windows.Forms.CheckBox
        Me.cmdBrules = New System.Windows.Forms.Button
        Me.cmdShowJob = New System.Windows.Forms.Button
        Me.cmdExportCSV = New System.Windows.Forms.Button
        Me.cmdExportXML = New System.Windows.Forms.Button
        Me.TypeList = New System.Windows.Forms.ComboBox
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Grid1 = New DeleteRowsGrid
        Me.Grid2 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.HeadingBox = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdActiveJobcard = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdActiveJobcard)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdMakenew)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckShowDone)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdBrules)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdShowJob)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdExportCSV)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdExportXML)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TypeList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdRefresh)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(868, 470)
        Me.SplitContainer1.SplitterDistance = 72
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdMakenew
        '
        Me.cmdMakenew.Location = New System.Drawing.Point(221, 40)
        Me.cmdMakenew.Name = "cmdMakenew"
        Me.cmdMakenew.Size = New System.Drawing.Size(128, 23)
        Me.cmdMakenew.TabIndex = 11
        Me.cmdMakenew.Text = "Set as Not Completed"
        Me.cmdMakenew.UseVisualStyleBackColor = True
        '
        'CheckShowDone
        '
        Me.CheckShowDone.AutoSize = True
        Me.CheckShowDone.Location = New System.Drawing.Point(110, 44)
        Me.CheckShowDone.Name = "CheckShowDone"
        Me.CheckShowDone.Size = New System.Drawing.Size(108, 17)
        Me.CheckShowDone.TabIndex = 10
        Me.CheckShowDone.Text = "Processed Tasks"
        Me.CheckShowDone.UseVisualStyleBackColor = True
        '
        'cmdBrules
        '
        Me.cmdBrules.Location = New System.Drawing.Point(355, 10)
        Me.cmdBrules.Name = "cmdBrules"
        Me.cmdBrules.Size = New System.Drawing.Size(155, 51)
        Me.cmdBrules.TabIndex = 9
        Me.cmdBrules.Text = "Create Follow-Up Jobs and Update External Database"
        Me.cmdBrules.UseVisualStyleBackColor = True
        '
        'cmdShowJob
        '
        Me.cmdShowJob.Location = New System.Drawing.Point(581, 10)
        Me.cmdShowJob.Name = "cmdShowJob"
        Me.cmdShowJob.Size = New System.Drawing.Size(60, 51)
        Me.cmdShowJob.TabIndex = 7
        Me.cmdShowJob.Text = "Show Job card"
        Me.cmdShowJob.UseVisualStyleBackColor = True
        '
        'cmdExportCSV
        '
        Me.cmdExportCSV.Location = New System.Drawing.Point(713, 38)
        Me.cmdExportCSV.Name = "cmdExportCSV"
        Me.cmdExportCSV.Size = New System.Drawing.Size(104, 23)
        Me.cmdExportCSV.TabIndex = 6
        Me.cmdExportCSV.Text = "Export to CSV File"
        Me.cmdExportCSV.UseVisualStyleBackColor = True
        Me.cmdExportCSV.Visible = False
        '
        'cmdExportXML
        '
        Me.cmdExportXML.Location = New System.Drawing.Point(713, 11)
        Me.cmdExportXML.Name = "cmdExportXML"
        Me.cmdExportXML.Size = New System.Drawing.Size(104, 23)
        Me.cmdExportXML.TabIndex = 5
        Me.cmdExportXML.Text = "Export to XML File"
        Me.cmdExportXML.UseVisualStyleBackColor = True
        Me.cmdExportXML.Visible = False
        '
        'TypeList
        '
        Me.TypeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeList.FormattingEnabled = True
        Me.TypeList.Location = New System.Drawing.Point(110, 13)
        Me.TypeList.Name = "TypeList"
        Me.TypeList.Size = New System.Drawing.Size(239, 21)
        Me.TypeList.TabIndex = 4
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(12, 13)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "Reload"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Grid1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Grid2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.HeadingBox)
        Me.SplitContainer2.Size = New System.Drawing.Size(868, 394)
        Me.SplitContainer2.SplitterDistance = 675
        Me.SplitContainer2.TabIndex = 0
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.ReadOnly = True
        Me.Grid1.Size = New System.Drawing.Size(675, 394)
        Me.Grid1.TabIndex = 1
        '
        'Grid2
        '
        Me.Grid2.AllowUserToAddRows = False
        Me.Grid2.AllowUserToDeleteRows = False
        Me.Grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.Grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid2.Location = New System.Drawing.Point(0, 20)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.Size = New System.Drawing.Size(189, 374)
        Me.Grid2.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "Visible"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.Width = 40
        '
        'HeadingBox
        '
        Me.HeadingBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeadingBox.Location = New System.Drawing.Point(0, 0)
        Me.HeadingBox.Name = "HeadingBox"
        Me.HeadingBox.ReadOnly = True
        Me.HeadingBox.Size = New System.Drawing.Size(189, 20)
        Me.HeadingBox.TabIndex = 1
        Me.HeadingBox.Text = "Visible Columns"
        Me.HeadingBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdActiveJobcard
        '
        Me.cmdActiveJobcard.Location = New System.Drawing.Point(647, 10)
        Me.cmdActiveJobcard.Name = "cmdActiveJobcard"
        Me.cmdActiveJobcard.Size = New System.Drawing.Size(60, 51)
        Me.cmdActiveJobcard.TabIndex = 41
        Me.cmdActiveJobcard.Text = "Active Job card"
        Me.cmdActiveJobcard.UseVisualStyleBackColor = True
        '
        'frmExportvb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 470)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmExportvb"
        Me.Text = "Completed Jobs"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TypeList As System.Windows.Forms.ComboBox
    Friend WithEvents cmdExportXML As System.Windows.Forms.Button
    Friend WithEvents cmdExportCSV As System.Windows.Forms.Button
    Friend WithEvents cmdShowJob As System.Windows.Forms.Button
    Friend WithEvents cmdBrules As System.Windows.Forms.Button
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid1 As DeleteRowsGrid
    Friend WithEvents HeadingBox As System.Windows.Forms.TextBox
    Friend WithEvents Grid2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CheckShowDone As System.Windows.Forms.CheckBox
    Friend WithEvents cmdMakenew As System.Windows.Forms.Button
    Friend WithEvents cmdActiveJobcard As System.Windows.Forms.Button
End Class
