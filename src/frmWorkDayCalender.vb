''' <summary>
''' Shows one month as a grid of 42 cells, six rows of seven, where each cell pairs a day-number
''' label with a narrow label that counts working days. Load fills the person list, builds the label
''' pairs and calls LoadMonth. LoadMonth clears the grid, numbers the days, greys the holidays it
''' reads from the database and then calls LoadWorkDays to number the weekdays that are not
''' holidays. The holidays are either the general ones or, when OptPerson is checked, those of the
''' selected person. Clicking a day label asks for confirmation, inserts or deletes that date's
''' holiday row and redraws the month, and the month buttons, the options and the person list also
''' redraw it.
''' </summary>
Public Class frmWorkDayCalender
    ''' <summary>
    ''' Always the 1st of the shown month, because it is set with DateSerial(…, 1) and then only
    ''' moved by whole months.
    ''' </summary>
    Dim CurrentMonth As Date

    ''' <summary>
    ''' DayLabels and WorkDayLabels run in parallel: cell index = day + FirstDay - 1 in both.
    ''' </summary>
    Dim DayLabels As lblArray
    Dim WorkDayLabels As lblArray
    ''' <summary>
    ''' Weekday of the 1st, with 0 for Sunday. For a month starting on Wednesday it is 3, so day 1
    ''' lands in cell 3 and cells 0 to 2 stay blank.
    ''' </summary>
    Dim FirstDay As Integer
    ''' <summary>
    ''' True while Load runs, so PersonList_SelectedIndexChanged does nothing before the labels
    ''' exist.
    ''' </summary>
    Dim LoadBusy As Boolean
    Private Sub frmWorkDayCalender_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DateNumber As Integer
        Dim counter As Integer = 0
        Dim SQL As String
        Dim RS As DataSet
        Dim rsView As DataView
        Dim y, x As Integer
        Dim tbox As Windows.Forms.Label
        Dim wbox As Windows.Forms.Label
        LoadBusy = True
        SQL = "Select Username, Name From Persons;"
        RS = gXMLdbservice.SelectQuery(gGroupname, gUserName, gPassword, SQL)
        ' Sorted by Name; each SelectedItem is a row whose column 0 is Username and column 1 is
        ' Name.
        rsView = New DataView(RS.Tables(0), "", "Name", DataViewRowState.CurrentRows)
        PersonList.DataSource = rsView
        PersonList.DisplayMember = "Name"

        CurrentMonth = DateSerial(Year(Today), Month(Today), 1)
        MonthBox.Text = CurrentMonth.ToString("MMMM yyyy")

        DayLabels = New lblArray(Me.Panel1)
        WorkDayLabels = New lblArray(Me.Panel1)
        For y = 0 To 5
            For x = 0 To 6
                counter += 1
                ' Columns are 66 apart. The 35-wide day label is followed at +35 by its 20-wide
                ' working-day label, and rows are 22 apart.
                tbox = DayLabels.AddNewLabel("", 10 + x * 66, 100 + y * 22, 35)
                wbox = WorkDayLabels.AddNewLabel("", 10 + x * 66 + 35, 100 + y * 22, 20)
            Next
        Next
        LoadMonth()
        LoadBusy = False
    End Sub

    Private Sub LoadMonth()
        Dim i, day, startindex, DaysInMonth, StartDay, EndDay As Integer
        Dim rsdaysoff As DataView
        Dim SQL As String
        Dim Daysoff As Date
        Dim EndDate As Date

        rsdaysoff = New DataView
        Try
            Call Me.ClearAll()
            FirstDay = CurrentMonth.DayOfWeek

            EndDate = DateAdd(DateInterval.Month, 1, CurrentMonth)
            ' Days from the 1st to the 1st of the next month, so a 30-day month gives 30.
            DaysInMonth = DateDiff(DateInterval.Day, CurrentMonth, EndDate, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, vbFirstJan1)


            ' The date numbers are whole days. Because both bounds sit one outside the month and
            ' the queries use strict > and <, only this month's dates match.
            StartDay = CurrentMonth.ToOADate - 1
            EndDay = EndDate.ToOADate

            If OptPerson.Checked = True Then
                Dim UserName As String
                UserName = PersonList.SelectedItem(0)
                SQL = "Select DateNumber, 'DayOff' as HolidayName FROM PersonHolidays"
                ' Doubling single quotes keeps a name such as O'Brien from ending the SQL string.
                SQL &= " WHERE (Username='" & Replace(UserName, "'", "''") & "')"
                SQL &= " AND (DateNumber > " & StartDay.ToString & ")"
                SQL &= " AND (DateNumber < " & EndDay.ToString & ");"
            Else
                SQL = "Select DateNumber, HolidayName From Holidays Where (DateNumber > " & StartDay.ToString & ")"
                SQL &= " AND (DateNumber < " & EndDay.ToString & ");"
            End If

            For day = 1 To DaysInMonth
                DayLabels(day + FirstDay - 1).Text = day.ToString
            Next

            If OpenRSreadOnly(rsdaysoff, SQL) = True Then
                For i = 0 To rsdaysoff.Count - 1
                    ' Turns the stored date number back into a date. The Tag then gets the holiday
                    ' name, which person holidays fill with the literal 'DayOff'.
                    Daysoff = Date.FromOADate(rsdaysoff(i)(0))
                    day = Daysoff.Day
                    startindex = day + FirstDay - 1
                    DayLabels(startindex).BackColor = Color.LightGray
                    DayLabels(startindex).Tag = rsdaysoff(i)(1)
                Next
            End If
            ' Must run after the holiday loop, because it reads the Tags that loop sets.
            Call LoadWorkDays()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub LoadWorkDays()
        Dim day, firstindex, lastindex, DaysInMonth As Integer
        Dim counter As Integer = 1
        Dim Addday As Boolean
        Dim EndDate As Date
        Dim ThisDay As Date

        FirstDay = CurrentMonth.DayOfWeek
        EndDate = DateAdd(DateInterval.Month, 1, CurrentMonth)
        ' The number of days in the month.
        DaysInMonth = DateDiff(DateInterval.Day, CurrentMonth, EndDate, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, vbFirstJan1)

        ' Counts Monday to Friday days that are not holidays, restarting at 1 each month. For a
        ' Wednesday start with no holidays, the 1st to 3rd get 1 to 3, the weekend stays blank and
        ' Monday the 6th gets 4.
        For day = 1 To DaysInMonth
            ThisDay = DateAdd(DateInterval.Day, day - 1, CurrentMonth)
            If ThisDay.DayOfWeek = DayOfWeek.Saturday Then
                Addday = False
            ElseIf ThisDay.DayOfWeek = DayOfWeek.Sunday Then
                Addday = False
            ElseIf DayLabels(day + FirstDay - 1).Tag <> "" Then
                Addday = False
            Else
                Addday = True
            End If
            If Addday = True Then
                WorkDayLabels(day + FirstDay - 1).Text = counter.ToString
                counter = counter + 1
            Else
                WorkDayLabels(day + FirstDay - 1).Text = ""
            End If

        Next

    End Sub

    Public Sub DayBoxMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim day As Integer
        Dim Prompt, SQL As String
        Dim RS As DataSet
        Dim daysoff As Date
        Dim value As Boolean
        Dim datenumber As Integer
        Try
            ' Day labels are created 35 wide and working-day labels 20 wide, so only a day label
            ' passes this test; the blank day labels before the 1st and after the last day do not.
            If sender.width > 30 AndAlso sender.text <> "" Then
                day = Val(sender.text)
                daysoff = DateAdd(DateInterval.Day, day - 1, CurrentMonth)
                ' After ClearAll only holiday cells are LightGray, so a non-white cell is toggled
                ' off and a white one is toggled on.
                If CType(sender.Backcolor, Color) <> Color.White Then
                    value = True
                    Prompt = "OK to remove " & daysoff.ToLongDateString & " from the list of holidays"
                Else
                    value = False
                    Prompt = "OK to set " & daysoff.ToLongDateString & " as a holiday"
                End If
                If OptPerson.Checked = True Then
                    Prompt &= " for " & PersonList.SelectedItem(1)
                End If
                Prompt &= "?"
                If MsgBox(Prompt, MsgBoxStyle.OkCancel) = vbCancel Then Exit Sub

                ' The same whole-day number that LoadMonth compares against.
                datenumber = daysoff.ToOADate
                If value = True Then
                    If OptPerson.Checked = True Then
                        SQL = "Delete * from PersonHolidays Where (Username = '" & Replace(CStr(PersonList.SelectedItem(0)), "'", "''") & "') AND (DateNumber = " & datenumber.ToString & ");"
                    Else
                        SQL = "Delete * from Holidays Where (DateNumber = " & datenumber.ToString & ");"
                    End If
                Else
                    If OptPerson.Checked = True Then
                        SQL = "Insert Into PersonHolidays (Username, DateNumber) Values ('" & Replace(CStr(PersonList.SelectedItem(0)), "'", "''") & "', " & datenumber.ToString & ");"
                    Else
                        ' General holidays added here always get the name 'holiday'.
                        SQL = "Insert Into Holidays (DateNumber, HolidayName) Values (" & datenumber.ToString & ", 'holiday');"
                    End If
                End If

                ExecuteXML(SQL)

                ' Redraws from the database, so the grid shows the stored state rather than a
                ' local change.
                Call LoadMonth()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub


    Private Sub ClearAll()
        Dim i As Integer
        ' 42 cells match the 6 × 7 grid built in Load.
        For i = 0 To 41
            DayLabels(i).Text = ""
            DayLabels(i).BackColor = Color.White
            WorkDayLabels(i).Text = ""
            DayLabels(i).Tag = ""
        Next
    End Sub

    Private Sub MonthBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthBack.Click
        CurrentMonth = DateAdd(DateInterval.Month, -1, CurrentMonth)
        MonthBox.Text = CurrentMonth.ToString("MMMM yyyy")
        Call LoadMonth()
    End Sub

    Private Sub cmdMonthNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonthNext.Click
        CurrentMonth = DateAdd(DateInterval.Month, 1, CurrentMonth)
        MonthBox.Text = CurrentMonth.ToString("MMMM yyyy")
        Call LoadMonth()
    End Sub

    Private Sub OptGeneral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptGeneral.CheckedChanged, OptPerson.CheckedChanged
        Call LoadMonth()
    End Sub

    Private Sub PersonList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonList.SelectedIndexChanged
        ' Binding the DataSource during Load can raise this event. The check stops it from forcing
        ' person mode and calling LoadMonth before the labels exist.
        If LoadBusy = False Then
            OptPerson.Checked = True
            Call LoadMonth()
        End If
    End Sub
End Class
