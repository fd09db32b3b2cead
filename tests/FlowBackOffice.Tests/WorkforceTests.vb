''' <summary>
''' Workforce, depot persons, the work day calendar, the SQL toolbox and geocoding, run through
''' their screens against the stand-in server.
''' </summary>
Public Class WorkforceTests
    Private ReadOnly Forms As FlowBackOffice.My.MyProject.MyForms = FlowBackOffice.My.MyProject.Forms

    Public Sub New()
        NewWorkGroup()
    End Sub

    <Fact>
    Public Sub GeocodingGivesKnownAddressesAPosition()
        ' Job 1 is in the geocoder's table, job 2 is not, and job 4 has the address of job 3, whose
        ' position the geocoder doesn't know either.
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('12', 'High Street', 'Newtown', 0, 0);")
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('99', 'Nowhere Lane', 'Lost', 0, 0);")
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('7', 'Side Road', 'Farview', -40.5, 175.5);")
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('7', 'Side Road', 'Farview', 0, 0);")
        ' The geocoder is served by the same stand-in server as the data service.
        FlowBackOffice.My.MySettings.Default.GeoCodeURL = gXMLdbservice.Url.Replace("Service1.asmx", "geocode")
        Ui.Run(Sub()
                   Forms.frmGPS.Show()
                   Try
                       Forms.frmGPS.cmdGeoCode.PerformClick()
                       Assert.Contains("1 Addresses could not be found.", Messages)
                       Assert.Equal(1, Forms.frmGPS.Grid1.Rows.Count)
                       Assert.Equal(2, CInt(Forms.frmGPS.Grid1.Rows(0).Cells("JobNo").Value))
                       ' The address left over is given a position by hand and saved.
                       Forms.frmGPS.Grid1.Rows(0).Cells("latitude").Value = -41.0
                       Forms.frmGPS.Grid1.Rows(0).Cells("longitude").Value = 174.0
                       Forms.frmGPS.cmdSave.PerformClick()
                   Finally
                       Forms.frmGPS.Close()
                   End Try
               End Sub)
        Dim Jobs As DataTable = Query("Select JobNo, latitude, longitude From Jobs Order By JobNo;")
        Assert.Equal(-41.3101, CDbl(Jobs.Rows(0)("latitude")))
        Assert.Equal(174.7792, CDbl(Jobs.Rows(0)("longitude")))
        Assert.Equal(-41.0, CDbl(Jobs.Rows(1)("latitude")))
        Assert.Equal(-40.5, CDbl(Jobs.Rows(3)("latitude")))
        Assert.Equal(175.5, CDbl(Jobs.Rows(3)("longitude")))
    End Sub
End Class
