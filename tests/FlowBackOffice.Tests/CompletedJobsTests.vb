Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' Completed jobs (frmExportvb) and the job card that a job number opens (frmShowJob), against
''' the stand-in server and, for the export rules, the MariaDB database flowtest (table cj11_log).
''' </summary>
Public Class CompletedJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, named with a new GUID, so export files
    ''' from separate runs never collide; Dispose deletes it with everything in it.
    ''' </summary>
    ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cj11-" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so every test starts from this same seed: three
    ''' job types, four template headers for type 1 and one for type 2.
    ''' </summary>
    Public Sub New()
        NewWorkGroup()
        ' gDataDestNo is not declared in this class, so a value left by an earlier test would
        ' otherwise carry over.
        gDataDestNo = 0
        Directory.CreateDirectory(Folder)
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (1, 'Reading'), (2, 'Repair'), (3, 'Inspection');")
        ' Type 1's headers are Meter and Seal with type L, and Count and Condition with type T;
        ' the transfer test shows that only the L answers reach a follow-up job.
        Exec("INSERT INTO JobTemplates VALUES (1, 1, 'Meter', 1, 1, 'L'), (1, 2, 'Count', 1, 2, 'T'), (1, 3, 'Condition', 1, 3, 'T'), (1, 4, 'Seal', 1, 4, 'L'), (2, 1, 'Meter', 1, 1, 'L');")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing every child window of the shared main form keeps one test's forms out of the
        ' next test.
        Ui.Run(Sub() Forms.frmMDI.CloseAllToolStripMenuItem.PerformClick())
        ' Only the first test creates this table; IF EXISTS makes the drop harmless for the other
        ' tests.
        Maria("DROP TABLE IF EXISTS cj11_log")
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>A job completed on the given day of May 2024, NextJobNo Null unless given.</summary>
    Private Sub AddJob(ByVal JobTypeID As Integer, ByVal Day As Integer, ByVal JobInfo As String, Optional ByVal NextJobNo As String = "Null")
        ' The date is built as '2024-05-0' & Day, so Day must be 1 to 9; Day 3 gives '2024-05-03
        ' 10:00:00' and account A3. NextJobNo is pasted in unquoted: "Null" leaves the job
        ' awaiting a follow-up, and "0" makes it one that the list hides until CheckShowDone is
        ' ticked.
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, AccountNo, AssignedTo, DoneBy, CompleteDate, NextJobNo, JobInfo) VALUES (" & JobTypeID & ", 'DONE', 'A" & Day & "', 'bob', 'bob', '2024-05-0" & Day & " 10:00:00', " & NextJobNo & ", '" & JobInfo & "');")
    End Sub

    ''' <summary>Opens Completed Jobs from the main window's Workflow menu.</summary>
    Private Function Open() As frmExportvb
        ShowMainWindow()
        Forms.frmMDI.CompletedJobsToolStripMenuItem.PerformClick()
        ' The default instance is returned on the assumption that the menu click showed it.
        Return Forms.frmExportvb
    End Function

    ''' <summary>
    ''' Named fills this in, so a test can check the file name the export box proposed, for example
    ''' "Reading" when the list is filtered to that type.
    ''' </summary>
    Private Offered As String = ""

    ''' <summary>Answers the export's name box with FileName, keeping the name it offered.</summary>
    Private Function Named(ByVal FileName As String) As Action(Of Form)
        ' The action is queued in Ui.Replies and given the dialog; if there are several text
        ' boxes, Offered ends up holding the last one's text.
        Return Sub(Box)
                   For Each T As TextBox In Box.Controls.OfType(Of TextBox)
                       Offered = T.Text
                       T.Text = FileName
                   Next
                   Ui.Click(Box, "OK")
               End Sub
    End Function

    Private Function Listed(ByVal f As frmExportvb) As Integer()
        ' Job numbers are read in the order of the grid's current view, so filters show up in the
        ' result.
        Return CType(f.Grid1.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CInt(r("JobNo"))).ToArray
    End Function

    <Fact>
    Public Sub FollowUpJobsComeFromTheFirstMatchingRuleAndExportRulesRun()
        Maria("DROP TABLE IF EXISTS cj11_log")
        Maria("CREATE TABLE cj11_log (JobNo INT, Account VARCHAR(20))")
        ' Condition BROKEN (any case) makes a Repair in 3 days, a count over 1000 an Inspection in 7.
        Exec("INSERT INTO Brules VALUES (1, 1, 2, 3, 'Equals', 'BROKEN', 3), (1, 2, 3, 2, 'MoreThan', '1000', 7);")
        Exec("INSERT INTO DataDestinations VALUES (1, 'Maria', 3, '', '127.0.0.1', 'flowtest', 'flow', 'flow');")
        ' The doubled quotes leave '@Parameter2' quoted in the stored statement, so the account
        ' number reaches the external table as text and the job number goes in bare.
        Exec("INSERT INTO FunctionNames VALUES ('LogJob', 'INSERT INTO cj11_log VALUES (@Parameter1, ''@Parameter2'')', 1);")
        Exec("INSERT INTO ExportRules (JobTypeID, ExportRuleNo, FunctionName, ParameterList) VALUES (1, 1, 'LogJob', 'JobNo, AccountNo');")
        ' The two jobs without a follow-up come first in the list.
        AddJob(3, 1, "")
        ' Job 2 fires neither rule (count 10, OK); job 3's "broken" matches 'BROKEN' regardless of
        ' case; job 4's count of 5000 is more than 1000.
        AddJob(1, 2, "1=M2|2=10|3=OK|4=S2|")
        AddJob(1, 3, "1=M3|2=10|3=broken|4=S3|")
        AddJob(1, 4, "1=M4|2=5000|3=OK|4=S4|")
        Ui.Run(Sub() Open().cmdBrules.PerformClick())
        ' There are three exports, one for each Reading job (2, 3 and 4); job 1 is an Inspection,
        ' which has no export rule.
        Assert.Equal("2 follow-up jobs created." & vbCrLf & "3 external database updates performed.", Messages.Last)
        Dim Jobs As DataTable = Query("Select * From Jobs Order By JobNo;")
        Assert.Equal(6, Jobs.Rows.Count)
        ' Jobs 1 and 2 get 0, and jobs 3 and 4 point to new jobs 5 and 6, numbered in the order
        ' their source jobs were handled.
        Assert.Equal({0, 0, 5, 6}, Jobs.Rows.Cast(Of DataRow).Take(4).Select(Function(r) CInt(r("NextJobNo"))).ToArray)
        Dim Repair As DataRow = Jobs.Rows(4)
        Assert.Equal(2, CInt(Repair("JobTypeID")))
        Assert.Equal(3, CInt(Repair("PrevJobNo")))
        Assert.Equal("NEW", Repair("JobStatus"))
        Assert.Equal(Today.AddDays(3), CDate(Repair("ReqDate")).Date)
        Assert.Equal("A3", Repair("AccountNo"))
        Assert.True(IsDBNull(Repair("DoneBy")))
        ' Only the L answers carry over, under the Repair type's headers: Meter stays 1 and Seal
        ' becomes the new header 2.
        Assert.Equal("1=M3|2=S3|", Repair("JobInfo"))
        Dim Inspection As DataRow = Jobs.Rows(5)
        Assert.Equal(3, CInt(Inspection("JobTypeID")))
        Assert.Equal(4, CInt(Inspection("PrevJobNo")))
        Assert.Equal(Today.AddDays(7), CDate(Inspection("ReqDate")).Date)
        Dim Log As DataTable = Maria("SELECT JobNo, Account FROM cj11_log ORDER BY JobNo")
        Assert.Equal({"2 A2", "3 A3", "4 A4"}, Log.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString).ToArray)
        ' A completed job with no job card answers (JobInfo Null) gets its follow-up too.
        Exec("INSERT INTO Brules VALUES (2, 1, 3, 1, 'Always', '', 0);")
        ' Job 7 has no account and no answers. Its Always rule on type 2 should still make job 8,
        ' and no export runs because type 2 has no export rule.
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus, CompleteDate) VALUES (2, 'DONE', '2024-05-09 10:00:00');")
        Ui.Run(Sub()
                   ' The list is refreshed first because job 7 was inserted after the form opened.
                   Forms.frmExportvb.cmdRefresh.PerformClick()
                   Forms.frmExportvb.cmdBrules.PerformClick()
               End Sub)
        Assert.Equal("1 follow-up jobs created." & vbCrLf & "0 external database updates performed.", Messages.Last)
        Assert.Equal(7, CInt(Query("Select PrevJobNo From Jobs Where JobNo = 8;").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub TransferLabelsCarriesLabelsUnderTheNextTypesHeaders()
        Exec("INSERT INTO JobTemplates VALUES (2, 5, 'Seal', 1, 2, 'L');")
        ' After header 5 'Seal' is added to type 2, the Seal answer moves to 5, and Count and
        ' Condition (type T) are dropped.
        Assert.Equal("1=M7|5=S7|", TransferLabels(1, 2, "1=M7|2=10|3=OK|4=S7|"))
        ' A type without the labels gets them as new headers.
        Assert.Equal("1=M7|2=S7|", TransferLabels(1, 3, "1=M7|2=10|3=OK|4=S7|"))
        ' Type 3 had no templates, so both L headers were created for it as 1 and 2, in source
        ' order.
        Assert.Equal({"1 Meter L", "2 Seal L"}, Query("Select HeaderID, InfoHeader, InputboxType From JobTemplates Where JobTypeID = 3 Order By HeaderID;").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString & " " & r(2).ToString).ToArray)
    End Sub

    <Fact>
    Public Sub FiltersAndSetAsNotCompleted()
        ' Job 1 is done (NextJobNo 0), jobs 2 and 3 await follow-ups, and job 4 is not completed,
        ' so the default list holds only 2 and 3.
        AddJob(1, 1, "", "0")
        AddJob(1, 2, "")
        AddJob(3, 3, "")
        Exec("INSERT INTO Jobs (JobTypeID, JobStatus) VALUES (1, 'NEW');")
        Ui.Run(Sub()
                   Dim f As frmExportvb = Open()
                   Assert.Equal({2, 3}, Listed(f))
                   f.TypeList.SelectedIndex = f.TypeList.FindStringExact("Reading")
                   Assert.Equal({2}, Listed(f))
                   f.CheckShowDone.Checked = True
                   Assert.Equal({1}, Listed(f))
                   Assert.True(f.cmdExportCSV.Visible)
                   ' Column 1 of row 0 is job 1, the only listed row.
                   f.Grid1.CurrentCell = f.Grid1.Rows(0).Cells(1)
                   f.cmdMakenew.PerformClick()
                   Assert.Equal("OK to set Job 1 as NOT Completed?", Messages.Last)
                   Assert.Empty(Listed(f))
               End Sub)
        ' Setting the job as not completed clears CompleteDate, which is why it drops out of the
        ' list.
        Assert.True(IsDBNull(Query("Select CompleteDate From Jobs Where JobNo = 1;").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ExportToCsvWritesTheListedRowsAndDeletesThem()
        Dim FileName As String = Path.Combine(Folder, "done.csv")
        AddJob(1, 1, "1=M1|", "0")
        AddJob(3, 2, "", "0")
        AddJob(1, 3, "")
        Ui.Run(Sub()
                   Dim f As frmExportvb = Open()
                   f.CheckShowDone.Checked = True
                   ' Replies are used in order: OK answers the first box, then Named answers the
                   ' file name box.
                   Ui.Replies.Enqueue(Sub(Box) Ui.Click(Box, "OK"))
                   Ui.Replies.Enqueue(Named(FileName))
                   f.cmdExportCSV.PerformClick()
               End Sub)
        Assert.Equal("Records deleted.", Messages.Last)
        ' Text fields are quoted, numbers are bare, and dates appear in the current culture's
        ' Date.ToString form; the header row is all quoted.
        Assert.Equal({"""JobType"",""JobNo"",""ImportDefNo"",""AssignedTo"",""CompleteDate"",""NextJobNo"",""AccountNo"",""UnitNo"",""Building"",""JobInfo""",
                      "Reading,1,,""bob""," & New Date(2024, 5, 1, 10, 0, 0).ToString & ",0,""A1"","""","""",""1=M1|""",
                      "Inspection,2,,""bob""," & New Date(2024, 5, 2, 10, 0, 0).ToString & ",0,""A2"","""","""","""""}, File.ReadAllLines(FileName))
        ' Only job 3, which the done view did not list, survives the delete.
        Assert.Equal({3L}, Query("Select JobNo From Jobs;").Rows.Cast(Of DataRow).Select(Function(r) CLng(r(0))).ToArray)
    End Sub

    <Fact>
    Public Sub ExportToXmlWritesTheListedRows()
        Dim FileName As String = Path.Combine(Folder, "done.xml")
        AddJob(1, 1, "", "0")
        AddJob(1, 2, "", "4")
        AddJob(3, 3, "", "0")
        Ui.Run(Sub()
                   Dim f As frmExportvb = Open()
                   f.CheckShowDone.Checked = True
                   f.TypeList.SelectedIndex = f.TypeList.FindStringExact("Reading")
                   Ui.Replies.Enqueue(Named(FileName))
                   ' Cancel answers the box that follows the XML export, and all three jobs
                   ' remain.
                   Ui.Replies.Enqueue(Sub(Box) Ui.Click(Box, "Cancel"))
                   f.cmdExportXML.PerformClick()
               End Sub)
        Assert.Equal("Reading", Offered)
        Dim DS As New DataSet
        DS.ReadXml(FileName)
        ' Job 2 has NextJobNo 4, not 0, yet it is still listed as done; job 3 is excluded by the
        ' Reading filter.
        Assert.Equal({"1 Reading A1", "2 Reading A2"}, DS.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("JobNo").ToString & " " & r("JobType").ToString & " " & r("AccountNo").ToString).ToArray)
        Assert.Equal(3, Query("Select JobNo From Jobs;").Rows.Count)
    End Sub

    ''' <summary>Opens the job card from a job number cell of the list: its caption and its drawing, once painted.</summary>
    Private Function CardOf(ByVal f As frmExportvb, ByVal Row As Integer) As String
        ' Column 1 holds the job number; the card is taken to be the newest frmShowJob among the
        ' MDI children.
        Raise(f.Grid1, "CellContentClick", New DataGridViewCellEventArgs(1, Row))
        Dim Card As frmShowJob = Forms.frmMDI.MdiChildren.OfType(Of frmShowJob).Last
        ' The card is drawn when the form paints, which a busy machine may delay.
        For Wait As Integer = 1 To 100
            ' The image is polled up to 100 times, 100 ms apart, which is about ten seconds.
            If Card.Panel1.BackgroundImage IsNot Nothing Then Exit For
            Card.Panel1.Refresh()
            Ui.Pause(100)
        Next
        Using Picture As New MemoryStream
            Card.Panel1.BackgroundImage.Save(Picture, Imaging.ImageFormat.Png)
            Card.Close()
            ' Caption plus PNG bytes in Base64 give a string that changes whenever the drawing
            ' changes.
            Return Card.Text & " " & Convert.ToBase64String(Picture.ToArray)
        End Using
    End Function

    <Fact>
    Public Sub AJobNumberCellShowsTheJobCardWithItsHeaderNames()
        SetWorkGroupDefault("Company", "Acme")
        AddJob(1, 1, "1=M1|2=10|")
        AddJob(3, 2, "")
        Ui.Run(Sub()
                   Dim f As frmExportvb = Open()
                   ' Row 1 lists job 2 and row 0 lists job 1.
                   Assert.StartsWith("Job Card 2 ", CardOf(f, 1))
                   ' The answers are drawn under their headers' names: a renamed header changes the card.
                   Dim Drawn As String = CardOf(f, 0)
                   Assert.StartsWith("Job Card 1 ", Drawn)
                   Exec("UPDATE JobTemplates SET InfoHeader = 'Register' WHERE JobTypeID = 1 AND HeaderID = 1;")
                   ' Renaming header 1 between two openings must change the picture, showing that
                   ' header names are read each time a card opens.
                   Assert.NotEqual(Drawn, CardOf(f, 0))
                   Assert.Empty(Messages)
                   ' A card with job number 0 paints without making a new background on every paint.
                   Dim Blank As New frmShowJob With {.MdiParent = Forms.frmMDI}
                   Blank.Show()
                   Ui.Pause()
                   Dim Shown As Image = Blank.Panel1.BackgroundImage
                   Ui.Pause()
                   ' Assert.Same checks that the very same image object is still in place after a
                   ' further pause, rather than an equal copy.
                   Assert.Same(Shown, Blank.Panel1.BackgroundImage)
                   Blank.Close()
               End Sub)
    End Sub
End Class
