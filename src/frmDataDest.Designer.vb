<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataDest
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.cmdTest = New System.Windows.Forms.Button
        Me.Grid1 = New NewRowGrid
        Me.ColDataDestID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColDataDestName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColDataDestTypeID = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.ColFilepath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColServername = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColDatabasename = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColUsername = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColPassword = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSave)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdTest)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Grid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(641, 304)
        Me.SplitContainer1.SplitterDistance = 63
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(379, 11)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(106, 40)
        Me.cmdCopy.TabIndex = 7
        Me.cmdCopy.Text = "Copy to Central Flow Engine"
        Me.cmdCopy.UseVisualStyleBackColor = True
        Me.cmdCopy.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(267, 11)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(106, 40)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save Changes"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(247, 57)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(9, 35)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(223, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Data Destinations for central Flow_Engine"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(9, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(205, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Data Destinations for this Back_Office"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(532, 12)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(106, 40)
        Me.cmdTest.TabIndex = 4
        Me.cmdTest.Text = "Test Selected Row"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'Grid1
        '
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDataDestID, Me.ColDataDestName, Me.ColDataDestTypeID, Me.ColFilepath, Me.ColServername, Me.ColDatabasename, Me.ColUsername, Me.ColPassword})
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(641, 237)
        Me.Grid1.TabIndex = 0
        '
        'ColDataDestID
        '
        Me.ColDataDestID.HeaderText = "No"
        Me.ColDataDestID.Name = "ColDataDestID"
        '
        'ColDataDestName
        '
        Me.ColDataDestName.HeaderText = "Name"
        Me.ColDataDestName.Name = "ColDataDestName"
        '
        'ColDataDestTypeID
        '
        Me.ColDataDestTypeID.HeaderText = "Data Type"
        Me.ColDataDestTypeID.Name = "ColDataDestTypeID"
        Me.ColDataDestTypeID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDataDestTypeID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColFilepath
        '
        Me.ColFilepath.HeaderText = "File Path"
        Me.ColFilepath.Name = "ColFilepath"
        '
        'ColServername
        '
        Me.ColServername.HeaderText = "Server Name"
        Me.ColServername.Name = "ColServername"
        '
        'ColDatabasename
        '
        Me.ColDatabasename.HeaderText = "Database Name"
        Me.ColDatabasename.Name = "ColDatabasename"
        '
        'ColUsername
        '
        Me.ColUsername.HeaderText = "Username"
        Me.ColUsername.Name = "ColUsername"
        '
        'ColPassword
        '
        Me.ColPassword.HeaderText = "Password"
        Me.ColPassword.Name = "ColPassword"
        '
        'frmDataDest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 304)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmDataDest"
        Me.Text = "Data Destinations"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid1 As NewRowGrid
    Friend WithEvents ColDataDestID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDataDestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDataDestTypeID As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColFilepath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColServername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDatabasename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUsername As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPassword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
End Class
