<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebConfig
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtWebSite = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtGeoCodeURL = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtWebService = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtCompany = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtCountryRef = New System.Windows.Forms.TextBox
        Me.ChkIsAccess = New System.Windows.Forms.CheckBox
        Me.ChkIsPowerMap = New System.Windows.Forms.CheckBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Web Site"
        '
        'TxtWebSite
        '
        Me.TxtWebSite.Location = New System.Drawing.Point(128, 15)
        Me.TxtWebSite.Name = "TxtWebSite"
        Me.TxtWebSite.Size = New System.Drawing.Size(300, 20)
        Me.TxtWebSite.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Geocoder URL"
        '
        'TxtGeoCodeURL
        '
        Me.TxtGeoCodeURL.Location = New System.Drawing.Point(128, 45)
        Me.TxtGeoCodeURL.Name = "TxtGeoCodeURL"
        Me.TxtGeoCodeURL.Size = New System.Drawing.Size(300, 20)
        Me.TxtGeoCodeURL.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Web Service URL"
        '
        'TxtWebService
        '
        Me.TxtWebService.Location = New System.Drawing.Point(128, 75)
        Me.TxtWebService.Name = "TxtWebService"
        Me.TxtWebService.Size = New System.Drawing.Size(300, 20)
        Me.TxtWebService.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "Company"
        '
        'TxtCompany
        '
        Me.TxtCompany.Location = New System.Drawing.Point(128, 105)
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(300, 20)
        Me.TxtCompany.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Text = "Country Reference"
        '
        'TxtCountryRef
        '
        Me.TxtCountryRef.Location = New System.Drawing.Point(128, 135)
        Me.TxtCountryRef.Name = "TxtCountryRef"
        Me.TxtCountryRef.Size = New System.Drawing.Size(300, 20)
        Me.TxtCountryRef.TabIndex = 4
        '
        'ChkIsAccess
        '
        Me.ChkIsAccess.Location = New System.Drawing.Point(128, 165)
        Me.ChkIsAccess.Name = "ChkIsAccess"
        Me.ChkIsAccess.Size = New System.Drawing.Size(300, 20)
        Me.ChkIsAccess.TabIndex = 5
        Me.ChkIsAccess.Text = "Access (Jet) work group"
        '
        'ChkIsPowerMap
        '
        Me.ChkIsPowerMap.Location = New System.Drawing.Point(128, 190)
        Me.ChkIsPowerMap.Name = "ChkIsPowerMap"
        Me.ChkIsPowerMap.Size = New System.Drawing.Size(300, 20)
        Me.ChkIsPowerMap.TabIndex = 6
        Me.ChkIsPowerMap.Text = "PowerMap work group"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(353, 220)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        '
        'frmWebConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 255)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtWebSite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtGeoCodeURL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtWebService)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtCountryRef)
        Me.Controls.Add(Me.ChkIsAccess)
        Me.Controls.Add(Me.ChkIsPowerMap)
        Me.Controls.Add(Me.cmdSave)
        Me.Name = "frmWebConfig"
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtGeoCodeURL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtWebService As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtCountryRef As System.Windows.Forms.TextBox
    Friend WithEvents ChkIsAccess As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIsPowerMap As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button

End Class
