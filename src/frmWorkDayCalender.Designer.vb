<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkDayCalender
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PersonList = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptPerson = New System.Windows.Forms.RadioButton()
        Me.OptGeneral = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdMonthNext = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MonthBox = New System.Windows.Forms.TextBox()
        Me.MonthBack = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PersonList)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdMonthNext)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.MonthBox)
        Me.Panel1.Controls.Add(Me.MonthBack)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(474, 251)
        Me.Panel1.TabIndex = 0
        '
        'PersonList
        '
        Me.PersonList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PersonList.FormattingEnabled = True
        Me.PersonList.Location = New System.Drawing.Point(341, 42)
        Me.PersonList.Name = "PersonList"
        Me.PersonList.Size = New System.Drawing.Size(121, 21)
        Me.PersonList.TabIndex = 56
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(373, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Selected Person"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OptPerson)
        Me.GroupBox1.Controls.Add(Me.OptGeneral)
        Me.GroupBox1.Location = New System.Drawing.Point(130, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(202, 60)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        '
        'OptPerson
        '
        Me.OptPerson.AutoSize = True
        Me.OptPerson.Location = New System.Drawing.Point(6, 37)
        Me.OptPerson.Name = "OptPerson"
        Me.OptPerson.Size = New System.Drawing.Size(188, 17)
        Me.OptPerson.TabIndex = 1
        Me.OptPerson.TabStop = True
        Me.OptPerson.Text = "Show Holidays of Selected Person"
        Me.OptPerson.UseVisualStyleBackColor = True
        '
        'OptGeneral
        '
        Me.OptGeneral.AutoSize = True
        Me.OptGeneral.Location = New System.Drawing.Point(6, 14)
        Me.OptGeneral.Name = "OptGeneral"
        Me.OptGeneral.Size = New System.Drawing.Size(135, 17)
        Me.OptGeneral.TabIndex = 0
        Me.OptGeneral.TabStop = True
        Me.OptGeneral.Text = "Show General Holidays"
        Me.OptGeneral.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Month"
        '
        'cmdMonthNext
        '
        Me.cmdMonthNext.Location = New System.Drawing.Point(77, 40)
        Me.cmdMonthNext.Name = "cmdMonthNext"
        Me.cmdMonthNext.Size = New System.Drawing.Size(47, 23)
        Me.cmdMonthNext.TabIndex = 39
        Me.cmdMonthNext.Text = ">>"
        Me.cmdMonthNext.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(409, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Saturday"
        '
        'MonthBox
        '
        Me.MonthBox.Location = New System.Drawing.Point(24, 19)
        Me.MonthBox.Name = "MonthBox"
        Me.MonthBox.ReadOnly = True
        Me.MonthBox.Size = New System.Drawing.Size(100, 20)
        Me.MonthBox.TabIndex = 37
        '
        'MonthBack
        '
        Me.MonthBack.Location = New System.Drawing.Point(24, 40)
        Me.MonthBack.Name = "MonthBack"
        Me.MonthBack.Size = New System.Drawing.Size(47, 23)
        Me.MonthBack.TabIndex = 38
        Me.MonthBack.Text = "<<"
        Me.MonthBack.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(343, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Friday"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(281, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Thursday"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(208, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Wednesday"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(145, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Tuesday"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(79, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Monday"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Sunday"
        '
        'frmWorkDayCalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 251)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmWorkDayCalender"
        Me.Text = "Workday Calendar"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdMonthNext As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MonthBox As System.Windows.Forms.TextBox
    Friend WithEvents MonthBack As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OptPerson As System.Windows.Forms.RadioButton
    Friend WithEvents OptGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PersonList As System.Windows.Forms.ComboBox
End Class
