Public Class frmWebConfig
    ''' <summary>Set once the work group defaults are read, so that Save never overwrites them with fields left empty.</summary>
    Private DefaultsRead As Boolean

    Private Sub frmWebConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtWebSite.Text = My.Settings.WebSite
        TxtGeoCodeURL.Text = My.Settings.GeoCodeURL
        TxtWebService.Text = My.Settings.FlowBackOffice_dbwebservice_Service1
        Try
            TxtCompany.Text = GetWorkGroupDefault("Company")
            TxtCountryRef.Text = GetWorkGroupDefault("CountryRef")
            ChkIsAccess.Checked = (LCase(GetWorkGroupDefault("IsAccess")) = "true")
            ChkIsPowerMap.Checked = (LCase(GetWorkGroupDefault("IsPowerMap")) = "true")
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
        Try
            If DefaultsRead Then
                SetWorkGroupDefault("Company", TxtCompany.Text)
                SetWorkGroupDefault("CountryRef", TxtCountryRef.Text)
                SetWorkGroupDefault("IsAccess", ChkIsAccess.Checked.ToString)
                SetWorkGroupDefault("IsPowerMap", ChkIsPowerMap.Checked.ToString)
                IsAccess = ChkIsAccess.Checked
                IsPowerMap = ChkIsPowerMap.Checked
            End If
            MsgBox("Settings saved.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
