''' <summary>
''' Workforce, depot persons, the work day calendar, the SQL toolbox and geocoding, run through
''' their screens against the stand-in server.
''' </summary>
Public Class WorkforceTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so NewWorkGroup runs before every
    ''' test and no test sees another's rows.
    ''' </summary>
    Public Sub New()
        NewWorkGroup()
    End Sub

    <Fact>
    Public Sub GeocodingGivesKnownAddressesAPosition()
        ' Job 1 is in the geocoder's table (its answer has a position), job 2 is not (no position),
        ' and job 4 has the address of job 3, whose position the geocoder doesn't know either.
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('12', 'High Street', 'Newtown', 0, 0);")
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('99', 'Nowhere Lane', 'Lost', 0, 0);")
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('7', 'Side Road', 'Farview', -40.5, 175.5);")
        Exec("INSERT INTO Jobs (StreetNo, Street, Suburb, latitude, longitude) VALUES ('7', 'Side Road', 'Farview', 0, 0);")
        ' The geocoder is served by the same stand-in server as the data service.
        FlowBackOffice.My.MySettings.Default.GeoCodeURL = gXMLdbservice.Url.Replace("Service1.asmx", "geocode")
        Ui.Run(Sub()
                   Dim f As frmGPS = Forms.frmGPS
                   f.Show()
                   Try
                       f.cmdGeoCode.PerformClick()
                       ' Only job 2 is counted. Job 1 is found, job 3 already has a non-zero
                       ' position, and job 4 takes job 3's position, so the grid is left with job
                       ' 2 alone.
                       Assert.Contains("1 Addresses could not be found.", Messages)
                       Assert.Equal(1, f.Grid1.Rows.Count)
                       Assert.Equal(2, CInt(f.Grid1.Rows(0).Cells("JobNo").Value))
                       ' The address left over is given a position by hand and saved.
                       f.Grid1.Rows(0).Cells("latitude").Value = -41.0
                       f.Grid1.Rows(0).Cells("longitude").Value = 174.0
                       f.cmdSave.PerformClick()
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Dim Jobs As DataTable = Query("Select JobNo, latitude, longitude From Jobs Order By JobNo;")
        Assert.Equal(-41.3101, CDbl(Jobs.Rows(0)("latitude")))
        Assert.Equal(174.7792, CDbl(Jobs.Rows(0)("longitude")))
        Assert.Equal(-41.0, CDbl(Jobs.Rows(1)("latitude")))
        ' Rows(3) is job 4. It holds job 3's stored -40.5, 175.5, copied from the job with the
        ' same number, street and suburb, because the geocoder never supplied one.
        Assert.Equal(-40.5, CDbl(Jobs.Rows(3)("latitude")))
        Assert.Equal(175.5, CDbl(Jobs.Rows(3)("longitude")))
        ' A street without a number is not given the position of a numbered address in that street.
        Exec("INSERT INTO Jobs (Street, Suburb, latitude, longitude) VALUES ('Side Road', 'Farview', 0, 0);")
        Ui.Run(Sub()
                   Forms.frmGPS.Show()
                   Forms.frmGPS.cmdGeoCode.PerformClick()
                   Forms.frmGPS.Close()
               End Sub)
        ' JobNo 5 is the numberless Side Road row. It stays at 0, so a match needs the street
        ' number as well as the street and suburb.
        Assert.Equal(0.0, CDbl(Query("Select latitude From Jobs Where JobNo = 5;").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub WorkforceAddsEditsAndDeletesUsers()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Dim f As frmPersons = Forms.frmPersons
                   f.Show()
                   Try
                       ' Delete User with no rows asks nothing.
                       f.cmdDelete.PerformClick()
                       ' Each Answer queues one reply, so each Add User prompt gets the next name.
                       ' The second "ann" repeats a user name, which gives the message below and
                       ' leaves two rows.
                       For Each Name As String In {"ann", "bob", "ann"}
                           Answer(Name)
                           f.cmdAdduser.PerformClick()
                       Next
                       Assert.Contains("Username exists!", Messages)
                       Assert.Equal(2, f.Grid1.Rows.Count)
                       Ui.Type(f.Grid1, PersonRow(f.Grid1, "bob").Index, 1, "Bob Baker")
                       ' A click on ann's row header makes it current, and Delete User asks about her.
                       ClickAndPress(PersonRow(f.Grid1, "ann"), "")
                       f.cmdDelete.PerformClick()
                       Assert.Contains("OK to delete 'ann'?", Messages)
                       ' No reply was queued for the delete question, so it was answered OK, and
                       ' the row went.
                       Assert.Equal(1, f.Grid1.Rows.Count)
                   Finally
                       f.Close()
                   End Try
               End Sub)
        ' No password was ever typed, so the 1234 checked below is the value a new user is given
        ' on adding.
        Dim Persons As DataTable = Query("Select UserName, Name, Password From Persons;")
        Assert.Equal(1, Persons.Rows.Count)
        Assert.Equal("bob", Persons.Rows(0)("UserName"))
        Assert.Equal("Bob Baker", Persons.Rows(0)("Name"))
        Assert.Equal("1234", Persons.Rows(0)("Password"))
    End Sub

    <Fact>
    Public Sub DepotPersonsTakeAPayNumberFromTheWorkforce()
        Exec("INSERT INTO Divisions (DivisionID, Division) VALUES (1, 'Field');")
        Exec("INSERT INTO Depots (DepotID, Depot) VALUES (1, 'North');")
        Exec("INSERT INTO Depots (DepotID, Depot) VALUES (2, 'South');")
        Exec("INSERT INTO TaskTypes (TaskTypeID, TaskType) VALUES (1, 'Read');")
        Exec("INSERT INTO TaskTypes (TaskTypeID, TaskType) VALUES (2, 'Repair');")
        Exec("INSERT INTO Persons (UserName, PayNo, FirstName, Surname, DivisionID, IsActive) VALUES ('P100', 'P100', 'Ann', 'Lee', 1, 1);")
        Ui.Run(Sub()
                   ' As DialogLogin sets it for a work group whose default IsPowerMap is True.
                   IsPowerMap = True
                   Dim p As frmPersons = Forms.frmPersons
                   Dim d As frmDepotPersons = Forms.frmDepotPersons
                   p.Show()
                   d.Show()
                   Try
                       ' The user-name column of the workforce grid is what a drag carries.
                       Dim PayNo As String = p.Grid1.Rows(0).Cells(0).Value
                       ' In this mode column 1 shows FirstName and Surname joined by a space.
                       Assert.Equal("Ann Lee", p.Grid1.Rows(0).Cells(1).Value)
                       d.Grid1.CurrentCell = d.Grid1.Rows(1).Cells(1)
                       ' P999 matches no person, so the drop is refused with a message and nothing
                       ' is stored for that cell.
                       Drop(d.Grid1, "P999")
                       Assert.Contains("Invalid PayNo", Messages)
                       Drop(d.Grid1, PayNo)
                       ' Moving the combo away and back reloads the grid, so the name in cell 3
                       ' comes from what the valid drop stored, not from the drop itself.
                       d.ComboBox1.SelectedIndex = 1
                       d.ComboBox1.SelectedIndex = 0
                       Assert.Equal("Ann Lee", d.Grid1.Rows(1).Cells(3).Value)
                       ' A name and password edited in this mode are stored in FirstName, Surname and pcode.
                       Ui.Type(p.Grid1, 0, 1, "Anna Lee")
                       Ui.Type(p.Grid1, 0, 2, "4321")
                   Finally
                       ' IsPowerMap is shared state, so it is set back in Finally even when an
                       ' assertion fails.
                       IsPowerMap = False
                       p.Close()
                       d.Close()
                   End Try
               End Sub)
        Dim Rows As DataTable = Query("Select DepotID, TaskTypeID, PayNo From DepotPersons Order By DepotID, TaskTypeID;")
        ' "Anna Lee" is split at the space into FirstName and Surname, and the password column
        ' goes to pcode.
        Assert.Equal({"Anna", "Lee", "4321"}, Query("Select FirstName, Surname, pcode From Persons;").Rows(0).ItemArray)
        ' 2 depots times 2 task types give 4 rows. Only the pair that got the drop holds P100, and
        ' the others hold ".".
        Assert.Equal({"1 1 .", "1 2 P100", "2 1 .", "2 2 ."}, Rows.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())
    End Sub

    <Fact>
    Public Sub CalendarTogglesGeneralAndPersonHolidays()
        Dim ThisMonth As Date = DateSerial(Year(Today), Month(Today), 1)
        Dim NextMonth As Date = ThisMonth.AddMonths(1)
        Exec("INSERT INTO Persons (UserName, Name) VALUES ('ann', 'Ann');")
        Exec("INSERT INTO Persons (UserName, Name) VALUES ('bob', 'Bob');")
        ' DayNumber gives the whole OLE Automation day number, the form DateNumber is stored in.
        ' Here it is the 10th of this month for ann.
        Exec("INSERT INTO PersonHolidays (Username, DateNumber) VALUES ('ann', " & DayNumber(ThisMonth, 10) & ");")
        Ui.Run(Sub()
                   Dim f As frmWorkDayCalender = Forms.frmWorkDayCalender
                   f.Show()
                   Try
                       ' Choosing the person option first shows the holidays of the listed person.
                       f.OptPerson.Checked = True
                       ' ann is the first person listed, so person mode shows her holiday on the
                       ' 10th in grey.
                       Assert.Equal(Color.LightGray, DayLabel(f, 10).BackColor)
                       f.OptGeneral.Checked = True
                       ' General mode shows only rows of Holidays, which is empty, so the 10th is
                       ' white.
                       Assert.Equal(Color.White, DayLabel(f, 10).BackColor)
                       f.cmdMonthNext.PerformClick()
                       Assert.Equal(NextMonth.ToString("MMMM yyyy"), f.MonthBox.Text)
                       ' The queued Cancel answers the question raised by the next day click, so
                       ' the 15th is not marked.
                       Ui.Replies.Enqueue(Sub(Box) Ui.Click(Box, "Cancel"))
                       ClickDay(f, 15)
                       Assert.Equal(Color.White, DayLabel(f, 15).BackColor)
                       For Each Day As Integer In {15, 16, 16}
                           ClickDay(f, Day)
                       Next
                       Assert.Equal(Color.LightGray, DayLabel(f, 15).BackColor)
                       ' Picking the second person, bob, switches the form to person mode by
                       ' itself. bob has no holidays, so the 15th shows white.
                       f.PersonList.SelectedIndex = 1
                       Assert.True(f.OptPerson.Checked)
                       Assert.Equal(Color.White, DayLabel(f, 15).BackColor)
                       For Each Day As Integer In {20, 21, 21}
                           ClickDay(f, Day)
                       Next
                       Assert.Equal(Color.LightGray, DayLabel(f, 20).BackColor)
                       ' Back to this month: neither set of holidays was on this month's page, and
                       ' the stored rows are checked after the form closes.
                       f.MonthBack.PerformClick()
                       Assert.Equal(ThisMonth.ToString("MMMM yyyy"), f.MonthBox.Text)
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Assert.Equal(DayNumber(NextMonth, 15), CInt(Query("Select DateNumber From Holidays;").Rows.Cast(Of DataRow).Single()(0)))
        Dim Bob As DataTable = Query("Select DateNumber From PersonHolidays Where (Username = 'bob');")
        Assert.Equal(DayNumber(NextMonth, 20), CInt(Bob.Rows.Cast(Of DataRow).Single()(0)))
    End Sub

    <Fact>
    Public Sub WorkingDaysSkipWeekendsAndHolidays()
        Dim ThisMonth As Date = DateSerial(Year(Today), Month(Today), 1)
        ' The second Wednesday: its Tuesday and the Monday after are in the same month.
        Dim Wednesday As Integer = ThisMonth.AddDays((10 - ThisMonth.DayOfWeek) Mod 7 + 7).Day
        Exec("INSERT INTO Holidays (DateNumber, HolidayName) VALUES (" & DayNumber(ThisMonth, Wednesday) & ", 'Show Day');")
        Ui.Run(Sub()
                   Dim f As frmWorkDayCalender = Forms.frmWorkDayCalender
                   f.Show()
                   Try
                       Dim Tuesday As Integer = CInt(WorkDay(f, Wednesday - 1))
                       Assert.Equal("", WorkDay(f, Wednesday))
                       ' The holiday takes no number, so Thursday carries on from Tuesday.
                       Assert.Equal(CStr(Tuesday + 1), WorkDay(f, Wednesday + 1))
                       Assert.Equal(CStr(Tuesday + 2), WorkDay(f, Wednesday + 2))
                       Assert.Equal("", WorkDay(f, Wednesday + 3))
                       Assert.Equal("", WorkDay(f, Wednesday + 4))
                       Assert.Equal(CStr(Tuesday + 3), WorkDay(f, Wednesday + 5))
                       ' The Tuesday's number counts it and the weekdays before it.
                       Assert.Equal(Enumerable.Range(1, Wednesday - 1).Count(Function(d) ThisMonth.AddDays(d - 1).DayOfWeek Mod 6 <> 0), Tuesday)
                   Finally
                       f.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SqlToolboxSelectsUpdatesAndRunsStatements()
        Exec("INSERT INTO Jobs (Street) VALUES ('High Street');")
        Exec("INSERT INTO Jobs (Street) VALUES ('Harbour Road');")
        Ui.Run(Sub()
                   Dim f As frmSQL = Forms.frmSQL
                   f.Show()
                   Try
                       ' Update before any query has no loaded rows, which gives the "Nothing to
                       ' update" message.
                       f.cmdUpdate.PerformClick()
                       Assert.Contains("Nothing to update", Messages)
                       ' Running the box's starting text lists both jobs into the grid.
                       f.cmdRun.PerformClick()
                       Assert.Equal(2, f.Grid1.Rows.Count)
                       f.Grid1.Rows(1).Cells("AssignedTo").Value = "bob"
                       ' Moving to another row ends the row's edit, as Enter does.
                       f.Grid1.CurrentCell = f.Grid1.Rows(0).Cells(0)
                       f.cmdUpdate.PerformClick()
                       ' Only the row that was changed is counted in the update message.
                       Assert.Contains("1 rows updated.", Messages)
                       f.TextBox1.Text = "Delete * From Jobs Where (JobNo = 1);"
                       f.cmdRun.PerformClick()
                       ' After a statement that returns no rows, the message begins with the count
                       ' of affected rows.
                       Assert.StartsWith("1", Messages.Last())
                   Finally
                       f.Close()
                   End Try
               End Sub)
        Dim Jobs As DataTable = Query("Select JobNo, AssignedTo From Jobs;")
        Assert.Equal(1, Jobs.Rows.Count)
        ' Job 1 is deleted, so the single row left is job 2, Harbour Road, still holding the edit
        ' made through the grid.
        Assert.Equal("bob", Jobs.Rows(0)("AssignedTo"))
    End Sub

    ''' <summary>
    ''' Each call queues one reply that fills the first text box of the next dialog and clicks OK.
    ''' Replies are used in the order they were queued.
    ''' </summary>
    Private Shared Sub Answer(ByVal Text As String)
        Ui.Replies.Enqueue(Sub(Box)
                               Box.Controls.OfType(Of TextBox).First.Text = Text
                               Ui.Click(Box, "OK")
                           End Sub)
    End Sub

    ''' <summary>
    ''' Matches on column 0, the user name. First throws if no row has it, which fails the test at
    ''' the call.
    ''' </summary>
    Private Shared Function PersonRow(ByVal Grid As DataGridView, ByVal UserName As String) As DataGridViewRow
        Return Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = UserName)
    End Function

    Private Shared Function DayNumber(ByVal Month As Date, ByVal Day As Integer) As Integer
        ' AddDays(Day - 1) moves from the first of the month to the wanted day, e.g. Day 10 is 9
        ' days on. ToOADate then counts days from 30 Dec 1899.
        Return CInt(Month.AddDays(Day - 1).ToOADate)
    End Function

    Private Shared Function DayLabel(ByVal f As frmWorkDayCalender, ByVal Day As Integer) As Label
        ' The working-day number labels can show the same text as a day. The Width > 30 test keeps
        ' only the wider day labels.
        Return f.Panel1.Controls.OfType(Of Label).First(Function(l) l.Width > 30 AndAlso l.Text = CStr(Day))
    End Function

    ''' <summary>The working-day number shown beside a day.</summary>
    Private Shared Function WorkDay(ByVal f As frmWorkDayCalender, ByVal Day As Integer) As String
        Dim D As Label = DayLabel(f, Day)
        ' The working-day number sits exactly 35 pixels right of its day label on the same top. A
        ' day without one, such as a weekend or holiday, shows an empty text.
        Return f.Panel1.Controls.OfType(Of Label).First(Function(l) l.Left = D.Left + 35 AndAlso l.Top = D.Top).Text
    End Function

    ''' <summary>Presses the mouse on a day; its question is answered OK unless a reply is queued.</summary>
    Private Shared Sub ClickDay(ByVal f As frmWorkDayCalender, ByVal Day As Integer)
        ' The calendar acts on MouseDown rather than Click, so that event is raised directly with
        ' a left button at 5, 5 inside the label.
        Raise(DayLabel(f, Day), "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub
End Class
