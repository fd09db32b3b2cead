''' <summary>The data service as Module1 and the screens use it, against the stand-in server.</summary>
Public Class DataServiceTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for each Fact, so each test gets its own fresh
    ''' work group, and its assertions count only the rows that test adds.
    ''' </summary>
    Public Sub New()
        NewWorkGroup()
    End Sub

    <Fact>
    Public Sub UpdateDataSavesWhatSelectQueryReadsBack()
        ' The same SELECT is given to SelectQuery and to UpdateData. The data set that goes back
        ' to the server is shaped by the statement that read it.
        Dim Sql As String = "Select * from Persons;"
        Dim DS As DataSet = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)
        Dim Row As DataRow = DS.Tables(0).NewRow
        Row("UserName") = "ann"
        Row("FirstName") = "Ann"
        DS.Tables(0).Rows.Add(Row)
        ' UpdateData answers the number of rows written. Here that is 1 for the new row, and 1
        ' again below for the edited one, so it handles both inserts and changes.
        Assert.Equal(1, gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, Sql, DS))
        ' The data set is read again before the edit, so the second UpdateData changes a row the
        ' server already holds. If it inserted a copy instead, Rows(0) would still read "Ann".
        DS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)
        DS.Tables(0).Rows(0)("FirstName") = "Anne"
        Assert.Equal(1, gXMLdbservice.UpdateData(gGroupname, gUserName, gPassword, Sql, DS))
        Assert.Equal("Anne", Query(Sql).Rows(0)("FirstName"))
    End Sub

    <Fact>
    Public Sub InsertDataCountsTheAddedRows()
        Dim Sql As String = "Select * from Holidays;"
        Dim DS As DataSet = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, Sql)
        ' The rows are added by position, so the values follow the order of the Holidays columns.
        ' InsertData's answer of 2 counts both rows.
        DS.Tables(0).Rows.Add(New Object() {45000, "A"})
        DS.Tables(0).Rows.Add(New Object() {45010, "B"})
        Assert.Equal(2, gXMLdbservice.InsertData(gGroupname, gUserName, gPassword, Sql, DS))
    End Sub

    <Fact>
    Public Sub ExecuteQueryAnswersOneOrTheError()
        ' ExecuteXML answers text starting with "1" when the statement succeeds. On failure it
        ' answers text naming the table, so callers check the first character rather than catch an
        ' exception.
        Assert.StartsWith("1", ExecuteXML("INSERT INTO Zones (ZoneID, Zone) VALUES (1, 'North');"))
        Dim Answer As String = ExecuteXML("INSERT INTO Nowhere VALUES (1);")
        Assert.False(Answer.StartsWith("1"))
        Assert.Contains("Nowhere", Answer)
    End Sub

    <Fact>
    Public Sub WorkGroupDefaultsAreSetAndRead()
        ' A key that was never set reads back as "". A second Set on the same key replaces the
        ' value, and the later one is read back.
        Assert.Equal("", GetWorkGroupDefault("Company"))
        SetWorkGroupDefault("Company", "Acme")
        SetWorkGroupDefault("Company", "Acme Field Services")
        Assert.Equal("Acme Field Services", GetWorkGroupDefault("Company"))
    End Sub

    <Fact>
    Public Sub JetStatementsRun()
        ' These statements use the Access dialect: Delete *, Now(), an UPDATE with a join, and a
        ' date compared with a number. Each is run and checked through the server.
        Exec("INSERT INTO Brules (FromJobTypeID, RuleNo, ToJobTypeID) VALUES (1, 1, 2);")
        Assert.StartsWith("1", ExecuteXML("Delete * from Brules where (FromJobTypeID = 1);"))
        Assert.Equal(0, Query("Select * from Brules;").Rows.Count)
        Exec("INSERT INTO Jobs (JobTypeID, CompleteDate) VALUES (1, '2024-05-01 10:00:00');")
        Exec("INSERT INTO Jobs (JobTypeID) VALUES (1);")
        ' Only the first job has a CompleteDate. The second job's null fails the comparison, so
        ' exactly one row comes back.
        Assert.Equal(1, Query("Select JobNo from Jobs where (CompleteDate > 2);").Rows.Count)
        Exec("INSERT INTO Projects (ProjectName, DateCreated) VALUES ('P', Now());")
        Assert.Equal(Today, CDate(Query("Select DateCreated from Projects;").Rows(0)(0)).Date)
        ' Job 2 now points back to job 1. In the joined UPDATE, Jobs_1 is job 2 (PrevJobNo 1) and
        ' it joins Jobs row 1, which gets NextJobNo = 2.
        Exec("UPDATE Jobs SET PrevJobNo = 1 WHERE JobNo = 2;")
        Assert.StartsWith("1", ExecuteXML("UPDATE Jobs AS Jobs_1 INNER JOIN Jobs ON Jobs_1.PrevJobNo = Jobs.JobNo SET Jobs.NextJobNo = [Jobs_1].[JobNo] WHERE (Jobs_1.PrevJobNo > 0);"))
        Assert.Equal(2, CInt(Query("Select NextJobNo from Jobs where JobNo = 1;").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub GetZoneNoFindsTheZoneAroundAPoint()
        ' With no zone points (as the main window's start leaves the zones), no job is in a zone.
        ReDim Polygons(0)
        Assert.Equal(0, GetZoneNo(5, 5))
        ' The four points form zone 7's square from (0,0) to (10,10). (5,5) lies inside it and
        ' gives 7; (15,5) lies outside its first coordinate range and gives 0. The points are
        ' inserted after an earlier call, so GetZoneNo must read the new ZonePoints rows.
        For Each P As Integer() In {New Integer() {1, 0, 0}, New Integer() {2, 0, 10}, New Integer() {3, 10, 10}, New Integer() {4, 10, 0}}
            Exec("INSERT INTO ZonePoints (ZoneID, PointNo, Latitude, Longitude) VALUES (7, " & P(0) & ", " & P(1) & ", " & P(2) & ");")
        Next
        Assert.Equal(7, GetZoneNo(5, 5))
        Assert.Equal(0, GetZoneNo(15, 5))
    End Sub
End Class
