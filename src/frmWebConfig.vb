Public Class frmWebConfig
    ''' <summary>Set once the work group defaults are read, so that Save never overwrites them with fields left empty.</summary>
    Private DefaultsRead As Boolean

    Private Sub frmWebConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtWebSite.Text = My.Settings.WebSite
        TxtGeoCodeURL.Text = My.Settings.GeoCodeURL
        TxtWebService.Text = My.Settings.FlowBackOffice_dbwebservice_Service1
        ReadDefaults()
    End Sub

    ''' <summary>Shows the work group defaults and sets the session's modes from them.</summary>
    Private Sub ReadDefaults()
        Try
            TxtCompany.Text = GetWorkGroupDefault("Company")
            TxtCountryRef.Text = GetWorkGroupDefault("CountryRef")
            ChkIsAccess.Checked = (LCase(GetWorkGroupDefault("IsAccess")) = "true")
            ChkIsPowerMap.Checked = (LCase(GetWorkGroupDefault("IsPowerMap")) = "true")
            IsAccess = ChkIsAccess.Checked
            IsPowerMap = ChkIsPowerMap.Checked
            DefaultsRead = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        My.Settings.WebSite = TxtWebSite.Text
        My.Settings.GeoCodeURL = TxtGeoCodeURL.Text
        My.Settings.FlowBackOffice_dbwebservice_Service1 = TxtWebService.Text
        My.Settings.Save()
        gXMLdbservice.Url = TxtWebService.Text
        If Not DefaultsRead Then
            ' The defaults could not be read through the address before: they are read through this
            ' one now, and the next Save writes them.
            ReadDefaults()
            MsgBox("Addresses saved. " & If(DefaultsRead, "The work group defaults were read; a change to them is saved by the next Save.", "The work group defaults were not saved."))
            Exit Sub
        End If
        Try
            SetWorkGroupDefault("Company", TxtCompany.Text)
            SetWorkGroupDefault("CountryRef", TxtCountryRef.Text)
            SetWorkGroupDefault("IsAccess", ChkIsAccess.Checked.ToString)
            SetWorkGroupDefault("IsPowerMap", ChkIsPowerMap.Checked.ToString)
            IsAccess = ChkIsAccess.Checked
            IsPowerMap = ChkIsPowerMap.Checked
            MsgBox("Settings saved.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
