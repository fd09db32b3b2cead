Imports System.IO

''' <summary>
''' New jobs, their letters, e-mails and SMS, and the active job card, run through the screens'
''' own code against the stand-in server. Jobs 1 and 2 are meter reads due today (Ann, Bob), job
''' 3 a leak due today, job 4 a meter read due next week.
''' </summary>
Public Class NewJobsTests
    Public Sub New()
        NewWorkGroup()
        ' Templates use [Field] and [Field,format] placeholders, filled from job columns and from
        ' info headers such as Reading. In the e-mail template, char(10) splits the subject from
        ' the body.
        Exec("INSERT INTO JobTypes (JobTypeID, JobType, SMStemplate, Emailtemplate, Lettertemplate) VALUES (1, 'Meter read', 'Job [JobNo]: we visit [StreetNo] [Street]', 'Visit [JobNo]' || char(10) || 'Dear [ClientName], reading [Reading,0.00].', '<letter><l>Dear [ClientName] at [StreetNo] [Street]</l><l>Reading [Reading,0.00]</l></letter>');")
        Exec("INSERT INTO JobTypes (JobTypeID, JobType, Lettertemplate) VALUES (2, 'Leak', '<letter><l>Leak at [Street]</l></letter>');")
        ' JobTemplates name info item 1 Reading and item 2 Seal. The InfoOptions give Seal the
        ' choices Intact and Broken.
        Exec("INSERT INTO JobTemplates VALUES (1, 1, 'Reading', 1, 1, 'T');")
        Exec("INSERT INTO JobTemplates VALUES (1, 2, 'Seal', 1, 2, 'C');")
        Exec("INSERT INTO InfoOptions VALUES (1, 2, 1, 'Intact', 1);")
        Exec("INSERT INTO InfoOptions VALUES (1, 2, 2, 'Broken', 2);")
        Dim Day As String = Format(Today, "yyyy-MM-dd")
        ' JobInfo stores answers as "item=value|" pairs, so job 1 has Reading 1234.5 and Seal
        ' Intact. Job 2's e-mail "no address" sends nothing, and job 3 has no CellNo or e-mail.
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, ClientName, StreetNo, Street, CellNo, email, JobInfo, latitude, longitude) VALUES (1, '" & Day & " 08:00:00', 'Ann', '12', 'Main Road', '0821234567', 'ann@example.com', '1=1234.5|2=Intact|', 5, 5);")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, ClientName, StreetNo, Street, CellNo, email, JobInfo, AssignedTo) VALUES (1, '" & Day & " 09:00:00', 'Bob', '3', 'Oak Street', '0831112222', 'no address', '1=99|', 'bob');")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, ClientName, Street, JobInfo, latitude, longitude) VALUES (2, '" & Day & " 10:00:00', 'Cara', 'Pine Lane', '', 15, 5);")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate, ClientName, JobInfo) VALUES (1, '" & Format(Today.AddDays(7), "yyyy-MM-dd") & " 08:00:00', 'Dan', '');")
        ' Zone 7 is the square (0,0)-(10,10). Job 1 at (5,5) lies inside it; job 3 at (15,5) and
        ' job 2, which has no position, do not.
        For Each P As Integer() In {New Integer() {1, 0, 0}, New Integer() {2, 0, 10}, New Integer() {3, 10, 10}, New Integer() {4, 10, 0}}
            Exec("INSERT INTO ZonePoints (ZoneID, PointNo, Latitude, Longitude) VALUES (7, " & P(0) & ", " & P(1) & ", " & P(2) & ");")
        Next
    End Sub

    ''' <summary>Opens New Jobs afresh and selects the rows of these jobs, the last one current, as a user's clicks leave them.</summary>
    Private Function OpenNewJobs(ParamArray JobNos() As Integer) As DataGridView
        ' Close and Show give a newly loaded form, so the list shows the jobs as the database
        ' holds them now.
        Forms.frmNewJobs.Close()
        Forms.frmNewJobs.Show()
        Ui.Pause()
        Dim G As DataGridView = Forms.frmNewJobs.Grid1
        ' The current cell is set first because setting it changes the selection. ClearSelection
        ' then leaves only the rows chosen in the loop.
        If JobNos.Length > 0 Then G.CurrentCell = G.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("JobNo").Value) = JobNos.Last).Cells("JobNo")
        G.ClearSelection()
        For Each JobNo As Integer In JobNos
            G.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("JobNo").Value) = JobNo).Selected = True
        Next
        Return G
    End Function

    ''' <summary>Clicks a button of an MDI child: the main window is not shown here, so PerformClick would not.</summary>
    Private Sub Press(ByVal Button As Button)
        Raise(Button, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' This joins the listed JobNo values as "1,2,3" so the list can be compared in one assertion.
    ''' </summary>
    Private Function JobNos(ByVal G As DataGridView) As String
        Return String.Join(",", G.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("JobNo").Value.ToString))
    End Function

    <Fact>
    Public Sub FiltersAndJobInfo()
        Ui.Run(Sub()
                   Dim G As DataGridView = OpenNewJobs()
                   Dim F As frmNewJobs = Forms.frmNewJobs
                   ' Only jobs due by today are listed at first. Checking CheckReqDate adds job 4,
                   ' which is due next week.
                   Assert.Equal("1,2,3", JobNos(G))
                   F.CheckReqDate.Checked = True
                   Assert.Equal("1,2,3,4", JobNos(G))
                   ' Type index 1 is Leak, which leaves job 3. Person index 1 leaves bob's job 2.
                   F.TypeList.SelectedIndex = 1
                   Assert.Equal("3", JobNos(G))
                   F.TypeList.SelectedIndex = 0
                   F.PersonsList.SelectedIndex = 1
                   Assert.Equal("2", JobNos(G))
                   F.PersonsList.SelectedIndex = 0
                   ' Where the day comes before the month, only jobs due by today are listed too.
                   Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   ' The culture is changed only while the box is unchecked, and the list is
                   ' rebuilt at that moment. With day-first dates, job 4 must still drop out.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                   F.CheckReqDate.Checked = False
                   Threading.Thread.CurrentThread.CurrentCulture = Culture
                   Assert.Equal("1,2,3", JobNos(G))
                   ' Making job 1 current fills Grid3 with its answers: headers from JobTemplates
                   ' and values from JobInfo.
                   G.CurrentCell = G.Rows(0).Cells("JobNo")
                   Dim Info As DataTable = CType(F.Grid3.DataSource, DataTable)
                   Assert.Equal("Reading=1234.5 Seal=Intact", String.Join(" ", Info.Rows.Cast(Of DataRow).Select(Function(r) r("Header") & "=" & r("InfoVal"))))
               End Sub)
    End Sub

    <Fact>
    Public Sub AssignToThePersonChosenInTheWorkforce()
        Exec("INSERT INTO Persons (UserName) VALUES ('carl');")
        Ui.Run(Sub()
                   OpenNewJobs()
                   ' With no row selected, Assign only reports "Nothing selected.". The later
                   ' Assign gives carl jobs 1 and 3, bob keeps job 2, and SyncFlag on job 3
                   ' becomes 2.
                   Forms.frmNewJobs.cmdAssign.PerformClick()
                   Assert.Equal("Nothing selected.", Messages.Last)
                   OpenNewJobs(1, 3)
                   Forms.frmPersons.Show()
                   Forms.frmPersons.Grid1.CurrentCell = Forms.frmPersons.Grid1.Rows(0).Cells(0)
                   Forms.frmNewJobs.cmdAssign.PerformClick()
                   Forms.frmPersons.Close()
               End Sub)
        Assert.Equal("carl,bob,carl,,", String.Join("", Query("Select AssignedTo from Jobs;").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & ",")))
        Assert.Equal(2, CInt(Query("Select SyncFlag from Jobs where JobNo = 3;").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub RescheduleToTheDatePicked()
        Ui.Run(Sub()
                   OpenNewJobs(2)
                   ' Cancelling leaves job 2 unchanged. OK then moves jobs 1 and 2 to 2031-03-04,
                   ' so they are no longer due and drop off the list, while job 3 keeps today.
                   Ui.Replies.Enqueue(Sub(f) Ui.Click(f, "Cancel"))
                   Forms.frmNewJobs.cmdReSchedule.PerformClick()
                   Ui.Replies.Enqueue(Sub(f)
                                          CType(f, DialogDatePicker).MonthCalendar1.SetDate(New Date(2031, 3, 4))
                                          Ui.Click(f, "OK")
                                      End Sub)
                   OpenNewJobs(1, 2)
                   Forms.frmNewJobs.cmdReSchedule.PerformClick()
                   Assert.Equal("3", JobNos(Forms.frmNewJobs.Grid1))
               End Sub)
        Assert.Equal(New Date(2031, 3, 4), CDate(Query("Select ReqDate from Jobs where JobNo = 2;").Rows(0)(0)).Date)
        Assert.Equal(Today, CDate(Query("Select ReqDate from Jobs where JobNo = 3;").Rows(0)(0)).Date)
    End Sub

    <Fact>
    Public Sub DeleteOnlyTheSelectedJobs()
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate) VALUES (2, '" & Format(Today, "yyyy-MM-dd") & " 11:00:00');")
        Exec("INSERT INTO Jobs (JobTypeID, ReqDate) VALUES (2, '" & Format(Today, "yyyy-MM-dd") & " 12:00:00');")
        Ui.Run(Sub()
                   Dim G As DataGridView = OpenNewJobs(1, 3)
                   ' The "No" answer to the first Delete keeps both jobs. The second Delete
                   ' removes only jobs 1 and 3, leaving 2, 5 and 6 listed; deleting those leaves
                   ' job 4 alone in the table.
                   Ui.Replies.Enqueue(Sub(f) Ui.Click(f, "No"))
                   Forms.frmNewJobs.cmdDelete.PerformClick()
                   Forms.frmNewJobs.cmdDelete.PerformClick()
                   Assert.Equal("2,5,6", JobNos(G))
                   OpenNewJobs(2, 6, 5)
                   Forms.frmNewJobs.cmdDelete.PerformClick()
               End Sub)
        Assert.Equal("4", String.Join(",", Query("Select JobNo from Jobs;").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub SetCompletedTheSelectedJobs()
        Ui.Run(Sub()
                   Dim G As DataGridView = OpenNewJobs(1, 2)
                   ' Complete gives jobs 1 and 2 a CompleteDate, the status Completed and the
                   ' current user as DoneBy, which takes them off the list.
                   Forms.frmNewJobs.cmdComplete.PerformClick()
                   Assert.Equal("3", JobNos(G))
               End Sub)
        Dim Done As DataTable = Query("Select JobNo, JobStatus, DoneBy from Jobs where (CompleteDate > 2);")
        Assert.Equal("1 Completed tester,2 Completed tester", String.Join(",", Done.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2))))
    End Sub

    <Fact>
    Public Sub CalculateZonesOfTheListedJobs()
        Ui.Run(Sub()
                   Dim G As DataGridView = OpenNewJobs()
                   ' Each listed job gets the zone around its position: 7 for job 1, and 0 for
                   ' jobs 2 and 3.
                   Forms.frmNewJobs.cmdCalcZones.PerformClick()
                   Assert.Equal("7,0,0", String.Join(",", G.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ZoneID").Value.ToString)))
               End Sub)
    End Sub

    <Fact>
    Public Sub LettersOfTheSelectedJobsArePrintedToPdf()
        ' The default printer is CUPS's cups-pdf printer, which writes into ~/PDF (README).
        Dim PdfDir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim Before As New List(Of String)
        If Directory.Exists(PdfDir) Then Before.AddRange(Directory.GetFiles(PdfDir, "*.pdf"))
        Ui.Run(Sub()
                   ' JobList holds one entry more than the jobs, so Length - 1 gives 3, the same
                   ' as lblTotCount.
                   OpenNewJobs(1, 2, 3)
                   Forms.frmNewJobs.cmdPrintLetters.PerformClick()
                   Dim P As frmPrintXML = Forms.frmPrintXML
                   Assert.Equal("3 3", P.lblTotCount.Text & " " & P.JobList.Length - 1)
                   ' LoadLetter makes job 1 current, so ReplaceFieldParts fills its columns and
                   ' its info answers, formatting 1234.5 as "1234.50".
                   P.LoadLetter(1, False)
                   Assert.Equal("Dear Ann at 12 Main Road, reading 1234.50", P.ReplaceFieldParts("Dear [ClientName] at [StreetNo] [Street], reading [Reading,0.00]"))
                   ' Cancelling the print dialog prints nothing and leaves no message. The second
                   ' press prints all three letters.
                   Ui.Replies.Enqueue(Sub(f) Ui.Click(f, "Cancel"))
                   Press(P.cmdPrintAll)
                   Assert.Empty(Messages)
                   Press(P.cmdPrintAll)
                   Assert.Equal("3 invoices printed.", Messages.Last)
                   P.Close()
               End Sub)
        Dim Pdf As String = Nothing
        ' The loop waits up to 120 × 0.5 s = 60 s for a PDF that was not there before, then one
        ' more second for the writing to finish.
        For i As Integer = 1 To 120
            If Directory.Exists(PdfDir) Then Pdf = Directory.GetFiles(PdfDir, "*.pdf").Except(Before).FirstOrDefault
            If Pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(Pdf)
        Threading.Thread.Sleep(1000)
        ' Three letters, each but the last followed by a blank page.
        Dim Content As String = System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Pdf))
        ' Each page holds one "/Type/Page/", so 3 letters plus 2 blank pages give 5.
        Assert.Equal(5, Content.Split(New String() {"/Type/Page/"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Public Sub EmailsAndSmsOfTheSelectedJobsGoThroughOutlook()
        ' FLOW_OUTBOX, when set, names the folder that holds outbox; otherwise the working folder
        ' does.
        Dim Outbox As String = Path.Combine(If(Environment.GetEnvironmentVariable("FLOW_OUTBOX"), Environment.CurrentDirectory), "outbox")
        Directory.CreateDirectory(Outbox)
        Dim Before As String() = Directory.GetFiles(Outbox)
        ' The SMS file goes into c:\Temp, which the start command makes in the working folder.
        Directory.CreateDirectory("c:\Temp")
        Directory.CreateDirectory(Path.Combine("c:", "Temp"))
        Ui.Run(Sub()
                   ' The main form's OL field gets an Outlook Application, and gEmailOK is set
                   ' before sending.
                   Forms.frmMDI.OL = New Microsoft.Office.Interop.Outlook.Application
                   gEmailOK = True
                   OpenNewJobs()
                   Forms.frmNewJobs.cmdEmailSMS.PerformClick()
                   Assert.Equal("Nothing Selected", Messages.Last)
                   OpenNewJobs(1, 2, 3)
                   Forms.frmNewJobs.cmdEmailSMS.PerformClick()
                   ' SMS go to jobs 1 and 2, which have cell numbers. Only job 1 has a real e-mail
                   ' address, so the outbox gains two files: the e-mail and one SMS gateway
                   ' message.
                   Assert.Equal("2 SMS messages sent," & vbNewLine & "1 email Messages sent.", Messages.Last)
               End Sub)
        Dim Mails As String() = Directory.GetFiles(Outbox).Except(Before).Select(Function(f) File.ReadAllText(f)).OrderBy(Function(m) m).ToArray
        Assert.Equal(2, Mails.Length)
        ' The template's first line, ended by LF as typed in this program, is the subject; the rest is the body.
        Assert.StartsWith("To: ann@example.com" & vbCrLf & "Subject: Visit 1" & vbCrLf & "Importance: ", Mails(0).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        Assert.EndsWith(vbLf & vbLf & "Dear Ann, reading 1234.50.", Mails(0))
        Assert.StartsWith("To: sms@smsgateway.example", Mails(1))
        ' The gateway message's "Attachment: " header names the SMS file, read up to the end of
        ' the line. The file holds a <CELLNO>, <NAME> and <MSG> block per job.
        Dim Sms As String = File.ReadAllText(Mails(1).Split({"Attachment: "}, StringSplitOptions.None)(1).Split({vbCr, vbLf}, StringSplitOptions.None)(0))
        Assert.Contains("<CELLNO>0821234567" & vbCrLf & "<NAME>Ann" & vbCrLf & "<MSG>Job 1: we visit 12 Main Road", Sms.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
        Assert.Contains("<MSG>Job 2: we visit 3 Oak Street", Sms)
    End Sub

    <Fact>
    Public Sub ActiveJobCardSavesTheAnswersAndStepsThroughTheSelectedJobs()
        Ui.Run(Sub()
                   ShowMainWindow()
                   Dim G As DataGridView = OpenNewJobs(3)
                   ' Job 3 is current. Jobs 3 and 2 by a click and a Shift click on their row headers, then
                   ' job 1 by a Ctrl click, which makes it current.
                   ClickAndPress(G.Rows(2), "")
                   ClickAndPress(G.Rows(1), "", "shift")
                   ClickAndPress(G.Rows(0), "", "ctrl")
                   Forms.frmActiveJobCard.Show()
                   Forms.frmNewJobs.cmdActiveJobcard.PerformClick()
                   Dim Card As frmActiveJobCard = Forms.frmActiveJobCard
                   Dim Shown As New List(Of String) From {Card.TextBox1.Text}
                   ' cmdShow steps through the selected jobs from the current one, 1, 3, 2, and
                   ' wraps round to 1.
                   For i As Integer = 1 To 3
                       Press(Card.cmdShow)
                       Shown.Add(Card.TextBox1.Text)
                   Next
                   Assert.Equal("1 3 2 1", String.Join(" ", Shown))
                   ' The card builds a TextBox tagged "1" for Reading and the only ComboBox for
                   ' Seal, each filled from job 1's JobInfo.
                   Dim Reading As TextBox = Card.Panel2.Controls.OfType(Of TextBox).Single(Function(b) CStr(b.Tag) = "1")
                   Dim Seal As ComboBox = Card.Panel2.Controls.OfType(Of ComboBox).Single
                   Assert.Equal("1234.5 Intact", Reading.Text & " " & Seal.Text)
                   Reading.Text = "1300"
                   Seal.SelectedIndex = 1
                   ' Saving completes job 1, drops it from the list and moves on to job 3. Job 3
                   ' has no info items and saves at once, leaving job 2.
                   Press(Card.cmdSave)
                   Assert.Equal("2,3 3", JobNos(G) & " " & Card.TextBox1.Text)
                   Press(Card.cmdSave)
                   Assert.Equal("2 2", JobNos(G) & " " & Card.TextBox1.Text)
                   Press(Card.cmdSave)
                   ' Job 2 has no Seal answer, so saving is refused until an option is chosen. The
                   ' last save then hides the card.
                   Assert.Equal("Please choose an option in the selection boxes.", Messages.Last)
                   Card.Panel2.Controls.OfType(Of ComboBox).Single.SelectedIndex = 0
                   Press(Card.cmdSave)
                   Assert.False(Card.Visible)
               End Sub)
        Dim Job As DataRow = Query("Select JobInfo, CompleteDate, DoneBy, JobStatus from Jobs where JobNo = 1;").Rows(0)
        ' GetInfoVal reads one item's value out of the "item=value|" string.
        Assert.Equal("1300 Broken", GetInfoVal(Job("JobInfo"), 1) & " " & GetInfoVal(Job("JobInfo"), 2))
        Assert.Equal(Today & " tester COMPLETED", CDate(Job("CompleteDate")).Date & " " & Job("DoneBy") & " " & Job("JobStatus"))
        Assert.Equal("1,2,3", String.Join(",", Query("Select JobNo from Jobs where JobStatus = 'COMPLETED';").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub ReplaceFieldsFillsJobAndInfoFieldsWithTheirFormats()
        ' OpenRSreadOnly fills DV with job 1. ReplaceFields takes names from its columns and from
        ' info headers, using the text after a comma as the format.
        Dim DV As New DataView
        OpenRSreadOnly(DV, "Select * From Jobs Where (JobNo = 1);")
        Assert.Equal("Ann at 12 Main Road: 1234.50, seal Intact, due " & Format(Today, "yyyy-MM-dd"), ReplaceFields("[ClientName] at [StreetNo] [Street]: [Reading,0.00], seal [Seal], due [ReqDate,yyyy-MM-dd]", DV))
        ' A name that is neither a column nor an info header gives "...".
        Assert.Equal("...", GetFormattedValue(DV, "Colour"))
    End Sub
End Class
