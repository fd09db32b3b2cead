<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLetterTemplates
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
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.JobTypeList = New System.Windows.Forms.ComboBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Header1 = New System.Windows.Forms.TextBox
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Header2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Header3 = New System.Windows.Forms.TextBox
        Me.cmdtestLetter = New System.Windows.Forms.Button
        Me.cmdTestEmail = New System.Windows.Forms.Button
        Me.cmdTestSMS = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdTestSMS)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdTestEmail)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdtestLetter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSave)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.JobTypeList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(685, 318)
        Me.SplitContainer1.SplitterDistance = 72
        Me.SplitContainer1.TabIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(569, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(104, 24)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save Changes"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Task Name:"
        '
        'JobTypeList
        '
        Me.JobTypeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.JobTypeList.FormattingEnabled = True
        Me.JobTypeList.Location = New System.Drawing.Point(83, 12)
        Me.JobTypeList.Name = "JobTypeList"
        Me.JobTypeList.Size = New System.Drawing.Size(253, 21)
        Me.JobTypeList.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Header1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(685, 242)
        Me.SplitContainer2.SplitterDistance = 316
        Me.SplitContainer2.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(0, 20)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(316, 222)
        Me.TextBox1.TabIndex = 1
        '
        'Header1
        '
        Me.Header1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header1.Location = New System.Drawing.Point(0, 0)
        Me.Header1.Name = "Header1"
        Me.Header1.ReadOnly = True
        Me.Header1.Size = New System.Drawing.Size(316, 20)
        Me.Header1.TabIndex = 0
        Me.Header1.Text = "Letter to Client"
        Me.Header1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.TextBox2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Header2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox3)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Header3)
        Me.SplitContainer3.Size = New System.Drawing.Size(365, 242)
        Me.SplitContainer3.SplitterDistance = 209
        Me.SplitContainer3.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(0, 20)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(209, 222)
        Me.TextBox2.TabIndex = 2
        '
        'Header2
        '
        Me.Header2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header2.Location = New System.Drawing.Point(0, 0)
        Me.Header2.Name = "Header2"
        Me.Header2.ReadOnly = True
        Me.Header2.Size = New System.Drawing.Size(209, 20)
        Me.Header2.TabIndex = 1
        Me.Header2.Text = "Email to Client"
        Me.Header2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(0, 20)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox3.Size = New System.Drawing.Size(152, 222)
        Me.TextBox3.TabIndex = 2
        '
        'Header3
        '
        Me.Header3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header3.Location = New System.Drawing.Point(0, 0)
        Me.Header3.Name = "Header3"
        Me.Header3.ReadOnly = True
        Me.Header3.Size = New System.Drawing.Size(152, 20)
        Me.Header3.TabIndex = 1
        Me.Header3.Text = "SMS to Client"
        Me.Header3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdtestLetter
        '
        Me.cmdtestLetter.Location = New System.Drawing.Point(228, 47)
        Me.cmdtestLetter.Name = "cmdtestLetter"
        Me.cmdtestLetter.Size = New System.Drawing.Size(75, 23)
        Me.cmdtestLetter.TabIndex = 3
        Me.cmdtestLetter.Text = "Test Letter"
        Me.cmdtestLetter.UseVisualStyleBackColor = True
        '
        'cmdTestEmail
        '
        Me.cmdTestEmail.Location = New System.Drawing.Point(445, 47)
        Me.cmdTestEmail.Name = "cmdTestEmail"
        Me.cmdTestEmail.Size = New System.Drawing.Size(75, 23)
        Me.cmdTestEmail.TabIndex = 4
        Me.cmdTestEmail.Text = "Test Email"
        Me.cmdTestEmail.UseVisualStyleBackColor = True
        '
        'cmdTestSMS
        '
        Me.cmdTestSMS.Location = New System.Drawing.Point(598, 47)
        Me.cmdTestSMS.Name = "cmdTestSMS"
        Me.cmdTestSMS.Size = New System.Drawing.Size(75, 23)
        Me.cmdTestSMS.TabIndex = 5
        Me.cmdTestSMS.Text = "Test SMS"
        Me.cmdTestSMS.UseVisualStyleBackColor = True
        '
        'frmLetterTemplates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 318)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmLetterTemplates"
        Me.Text = "Letter Templates"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Header1 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Header2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Header3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents JobTypeList As System.Windows.Forms.ComboBox
    Friend WithEvents cmdTestEmail As System.Windows.Forms.Button
    Friend WithEvents cmdtestLetter As System.Windows.Forms.Button
    Friend WithEvents cmdTestSMS As System.Windows.Forms.Button
End Class
