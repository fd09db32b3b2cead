Public Class frmWebConfig

    Private Sub frmWebConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtWebSite.Text = My.Settings.WebSite
        TxtGeoCodeURL.Text = My.Settings.GeoCodeURL
        TxtWebService.Text = My.Settings.FlowBackOffice_dbwebservice_Service1
        Try
            TxtCompany.Text = GetWorkGroupDefault("Company")
            TxtCountryRef.Text = GetWorkGroupDefault("CountryRef")
            ChkIsAccess.Checked = (LCase(GetWorkGroupDefault("IsAccess")) = "true")
            ChkIsPowerMap.Checked = (LCase(GetWorkGroupDefault("IsPowerMap")) = "true")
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
