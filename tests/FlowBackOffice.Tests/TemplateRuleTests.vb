''' <summary>
''' Job card templates, letter templates, personnel responsibilities, business and export rules,
''' run through their screens against the stand-in server, and the numbering rules they rest on.
''' </summary>
Public Class TemplateRuleTests
    ''' <summary>
    ''' Each test gets a fresh work group, so rows inserted by one test are absent in the next.
    ''' </summary>
    Public Sub New()
        NewWorkGroup()
    End Sub

    ''' <summary>Answers the next InputBox with Text.</summary>
    Private Shared Sub Answer(ByVal Text As String)
        ' The InputBox's TextBox and OK button are searched through all nested controls, because
        ' they may sit inside containers and not directly on the form.
        Ui.Replies.Enqueue(Sub(f)
                               Inner(f).OfType(Of TextBox)().First().Text = Text
                               Inner(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                           End Sub)
    End Sub

    ''' <summary>
    ''' Depth-first walk: each child control comes first, then all of its descendants, recursively.
    ''' A control with no children gives an empty sequence.
    ''' </summary>
    Private Shared Function Inner(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Inner(x)))
    End Function

    ''' <summary>
    ''' Job types 1 and 2, each with one text header: HeaderID 1, page 1, rank 1.
    ''' </summary>
    Private Shared Sub TwoJobTypes()
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (1, 'Inspection');")
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (2, 'Meter Repair');")
        Exec("INSERT INTO JobTemplates (JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType) VALUES (1, 1, 'Seal', 1, 1, 'T');")
        Exec("INSERT INTO JobTemplates (JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType) VALUES (2, 1, 'Meter', 1, 1, 'T');")
    End Sub

    ''' <summary>Picks the row of a grid as a user's click does.</summary>
    Private Shared Sub Pick(ByVal Grid As DataGridView, ByVal Row As Integer)
        ' Clearing CurrentCell first makes the grid enter the row again even when it was already
        ' current. The last visible cell is used so hidden columns are skipped.
        Grid.CurrentCell = Nothing
        Grid.CurrentCell = Grid.Rows(Row).Cells.Cast(Of DataGridViewCell).Last(Function(c) c.Visible)
    End Sub

    <Fact>
    Public Sub JobCardTemplateIsSavedAndShownAgain()
        Ui.Run(Sub()
                   Dim F As New Form1
                   F.Show()
                   ' The reply must be queued before the click, because the InputBox is modal.
                   ' "ab" is refused, so only the two later names become job types.
                   Answer("ab")
                   F.cmdAddJobType.PerformClick()
                   Assert.Contains("Too short. Please enter a longer name for the job card type", Ui.Messages)
                   Answer("Inspection")
                   F.cmdAddJobType.PerformClick()
                   Answer("Meter Repair")
                   F.cmdAddJobType.PerformClick()
                   ' The first job type gets two headers. The second header is made a 'C' type
                   ' with two options and a page rule, as the later queries of header 2 check.
                   Pick(F.GridJT, 0)
                   F.cmdAddHeader.PerformClick()
                   F.cmdAddHeader.PerformClick()
                   Pick(F.GridTemplate, 1)
                   F.GridTemplate.Rows(1).Cells(4).Value = "C"
                   F.cmdAddOption.PerformClick()
                   F.cmdAddOption.PerformClick()
                   ' The new page rule goes from page 1 to page 2 for header 2, as the Pagerules
                   ' query checks.
                   F.cmdNewRule.PerformClick()
                   ' A header renamed with Enter leaves the next row current; then a header of the other
                   ' job type, which had none, is added and renamed, and the first type is shown again.
                   Ui.Type(F.GridTemplate, 0, 2, "Seal", Open:=True)
                   Ui.Press(F.GridTemplate, Keys.Enter)
                   Pick(F.GridJT, 1)
                   F.cmdAddHeader.PerformClick()
                   Assert.Equal(1, F.GridTemplate.RowCount)
                   Ui.Type(F.GridTemplate, 0, 2, "Fix done", Open:=True)
                   Ui.Press(F.GridTemplate, Keys.Enter)
                   Pick(F.GridJT, 0)
                   Assert.Equal(2, F.GridTemplate.RowCount)
                   ' From a row past the other type's last, that type shows its renamed, unsaved header.
                   Pick(F.GridTemplate, 1)
                   Pick(F.GridJT, 1)
                   Assert.Equal("Fix done", F.GridTemplate.Rows.Cast(Of DataGridViewRow).Single().Cells(2).Value)
                   F.cmdSaveJobTypes.PerformClick()
                   F.Close()
                   ' New headers are named after their job type: Inspection with header 2 gives
                   ' Inspec Field 2. The first header of each type was renamed, to Seal and Fix
                   ' done.
                   Assert.Equal({"1 1 Seal", "1 2 Inspec Field 2", "2 1 Fix done"}, Query("Select JobTypeID, HeaderID, InfoHeader from JobTemplates order by JobTypeID, HeaderID;").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2)))
                   ' Only two job types were stored, because the too-short "ab" was refused.
                   Assert.Equal(2, Query("Select * from JobTypes;").Rows.Count)
                   Assert.Equal("Inspec Field 2", Query("Select InfoHeader from JobTemplates where JobTypeID = 1 and HeaderID = 2 and InputboxType = 'C';").Rows(0)(0))
                   Assert.Equal(2, Query("Select * from InfoOptions where JobTypeID = 1 and HeaderID = 2;").Rows.Count)
                   Assert.Equal(2, CInt(Query("Select ToPage from Pagerules where JobTypeID = 1 and HeaderID = 2 and FromPage = 1;").Rows(0)(0)))

                   ' A second, fresh Form1 reads the saved rows back, proving that headers and
                   ' rules survive a reopening and not just the first form's memory.
                   Dim G As New Form1
                   G.Show()
                   Assert.Equal("Inspection", G.GridJT.Rows(0).Cells(1).Value)
                   Pick(G.GridJT, 0)
                   Assert.Equal("Inspec Field 2", G.GridTemplate.Rows(1).Cells(2).Value)
                   ' The rules grid shows the rule's header by its name, in its fifth column.
                   Assert.Equal("Inspec Field 2", G.GridRules.Rows(0).Cells(4).Value)
                   G.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub HeaderRenamedByKeysIsSavedAfterAClickOnAnotherJobType()
        TwoJobTypes()
        ' Job type 1 now has Seal as header 1 and Cover as header 2.
        Exec("INSERT INTO JobTemplates (JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType) VALUES (1, 2, 'Cover', 1, 2, 'T');")
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.JobcardTemplatesToolStripMenuItem.PerformClick()
                   Dim F = Forms.Form1
                   ' An empty key string clicks the row header with the real pointer and presses
                   ' nothing.
                   ClickAndPress(F.GridJT.Rows(0), "")
                   ' Cover is renamed with the keys (F2, its text replaced, Enter), then the other job type is clicked.
                   ClickAndPress(F.GridTemplate.Rows(1), "F2 ctrl+a W i r e Return")
                   ' Seal goes with the Delete key.
                   ClickAndPress(F.GridTemplate.Rows(0), "Delete")
                   ' The click on the other job type comes after the rename and the delete. Save
                   ' must still hold both of those unsaved edits.
                   ClickAndPress(F.GridJT.Rows(1), "")
                   F.cmdSaveJobTypes.PerformClick()
                   F.Close()
               End Sub)
        ' Messages holds only what this Run showed, because Run clears it at the start. The one
        ' message counts two header lines.
        Assert.Equal({"2 Field header lines updated."}, Messages)
        ' Type 1 has a single header left, Wire, so Cover's rename and Seal's deletion were both
        ' saved.
        Assert.Equal("Wire", Query("Select InfoHeader from JobTemplates where JobTypeID = 1;").Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub Form1NumbersNewJobTypesHeadersAndOptions()
        ' Job type IDs 2 and 5 leave gaps. The new type gets 6, one past the highest, and not the
        ' row count plus one.
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (2, 'Valve');")
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (5, 'Pump');")
        ' The first row has no page, rank or type; the form fills them in.
        Exec("INSERT INTO JobTemplates (JobTypeID, HeaderID, InfoHeader) VALUES (5, 3, 'Seal');")
        ' Colour is header 7, on page 2 with rank 4, and has one option numbered 4.
        Exec("INSERT INTO JobTemplates (JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType) VALUES (5, 7, 'Colour', 2, 4, 'C');")
        Exec("INSERT INTO InfoOptions (JobTypeID, HeaderID, OptionID, InfoOption, RankNo) VALUES (5, 7, 4, 'Red', 1);")
        Ui.Run(Sub()
                   Dim F As New Form1
                   F.Show()
                   Answer("Meter")
                   F.cmdAddJobType.PerformClick()
                   ' Pump's new header becomes HeaderID 8, one past 7. It goes on page 2 with rank
                   ' 5, one past Colour's rank 4, as the query of header 8 checks.
                   Pick(F.GridJT, 1)
                   F.cmdAddHeader.PerformClick()
                   Pick(F.GridTemplate, 1)
                   ' The new option of Colour becomes OptionID 5, one past 4, and is named Option
                   ' 5.
                   F.cmdAddOption.PerformClick()
                   Pick(F.GridJT, 2)
                   ' Meter has no headers, so its first one gets HeaderID 1 on page 1.
                   F.cmdAddHeader.PerformClick()
                   F.cmdSaveJobTypes.PerformClick()
                   F.Close()
               End Sub)
        Assert.Equal("Meter", Query("Select JobType from JobTypes where JobTypeID = 6;").Rows(0)(0))
        Dim Seal As DataRow = Query("Select PageNo, RankNo, InputboxType from JobTemplates where JobTypeID = 5 and HeaderID = 3;").Rows(0)
        ' Seal's empty page, rank and type were saved as 0, 0 and "T".
        Assert.Equal({0, 0, "T"}, {Seal(0), Seal(1), Seal(2)})
        Dim Added As DataRow = Query("Select InfoHeader, PageNo, RankNo from JobTemplates where JobTypeID = 5 and HeaderID = 8;").Rows(0)
        Assert.Equal({"Pump Field 8", 2, 5}, {Added(0), Added(1), Added(2)})
        Assert.Equal("Option 5", Query("Select InfoOption from InfoOptions where JobTypeID = 5 and HeaderID = 7 and OptionID = 5;").Rows(0)(0))
        Assert.Equal("Meter Field 1", Query("Select InfoHeader from JobTemplates where JobTypeID = 6 and HeaderID = 1 and PageNo = 1;").Rows(0)(0))
    End Sub

    ''' <summary>The grid row of a header, wherever the sort has put it.</summary>
    Private Shared Function HeaderRow(ByVal Grid As DataGridView, ByVal Header As String) As Integer
        ' Finds the row by the header name in the third column. First throws if no row has that
        ' name.
        Return Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = Header).Index
    End Function

    <Fact>
    Public Sub HeaderMovedInThePageOrderTakesTheNextRankOfItsPage()
        Exec("INSERT INTO JobTypes (JobTypeID, JobType) VALUES (1, 'Meter');")
        ' Starting layout: address1 is 1/1 and Owner is 1/2 (page/rank); Reading is on page 2 with
        ' rank 1; Seal is on page 3 with rank 1.
        For Each H As String In {"1, 'address1', 1, 1", "2, 'Owner', 1, 2", "3, 'Reading', 2, 1", "4, 'Seal', 3, 1"}
            Exec("INSERT INTO JobTemplates (JobTypeID, HeaderID, InfoHeader, PageNo, RankNo, InputboxType) VALUES (1, " & H & ", 'T');")
        Next
        Ui.Run(Sub()
                   Dim F As New Form1
                   F.Show()
                   Pick(F.GridJT, 0)
                   Dim G As DataGridView = F.GridTemplate
                   ' The first three edits move their header in the grid's page and rank order and are
                   ' left with Enter, Tab and a click on another row; the last is not left before Save.
                   Ui.Type(G, HeaderRow(G, "Owner"), 3, "2", Open:=True)
                   Ui.Press(G, Keys.Enter)
                   ' Reading's rank column is set to 3, giving Reading 2/3.
                   Ui.Type(G, HeaderRow(G, "Reading"), 5, "3", Open:=True)
                   Ui.Press(G, Keys.Tab)
                   ' Moved to page 2, address1 takes rank 4, after Owner's 2 and Reading's 3. The
                   ' edit is left by making another row's cell current.
                   Ui.Type(G, HeaderRow(G, "address1"), 3, "2", Open:=True)
                   G.CurrentCell = G.Rows(0).Cells(2)
                   ' Seal's rank is set to 5 and the edit ended, but its row is still current at
                   ' Save. The saved 3/5 shows Save takes the value anyway.
                   Ui.Type(G, HeaderRow(G, "Seal"), 5, "5")
                   F.cmdSaveJobTypes.PerformClick()
                   F.Close()
               End Sub)
        Dim Saved = Query("Select InfoHeader, PageNo, RankNo from JobTemplates order by HeaderID;").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & "/" & r(2))
        Assert.Equal({"address1 2/4", "Owner 2/2", "Reading 2/3", "Seal 3/5"}, Saved)
    End Sub

    <Fact>
    Public Sub LetterTemplatesAreSavedAndTested()
        TwoJobTypes()
        ' The only job, job 1, is of type 1 and has a street for the letter fields.
        Exec("INSERT INTO Jobs (JobTypeID, Street, ReqDate) VALUES (1, 'Main Street', '2024-01-02 00:00:00');")
        Ui.Run(Sub()
                   ' The new jobs list must start closed, so that the first test click finds no
                   ' job and shows its message.
                   If NewJobsOpen Then Forms.frmNewJobs.Close()
                   ShowMainWindow()
                   Dim L As New frmLetterTemplates
                   L.Show()
                   L.JobTypeList.SelectedIndex = 0
                   L.TextBox1.Text = "<letter><line>Job [JobNo] at [Street]</line></letter>"
                   L.TextBox2.Text = "Mail for [JobNo]"
                   L.TextBox3.Text = "SMS for [JobNo]"
                   ' The three texts are stored in the one JobTypes row of the selected type.
                   L.cmdSave.PerformClick()
                   Assert.Contains("1 row updated.", Ui.Messages)
                   ' Changing the selected type loads that type's own texts. Type 2 has none, and
                   ' going back to type 1 restores its texts.
                   L.JobTypeList.SelectedIndex = 1
                   Assert.Equal("", L.TextBox1.Text)
                   L.JobTypeList.SelectedIndex = 0
                   Assert.Equal("SMS for [JobNo]", L.TextBox3.Text)
                   ' With no job to test on, the click opens the new jobs list. The pause lets it
                   ' appear.
                   L.cmdtestLetter.PerformClick()
                   Assert.Contains("Select a job in the new jobs list to test this letter with", Ui.Messages)
                   Ui.Pause()
                   Assert.True(NewJobsOpen)
                   ' With the list open, job 1 is used. A text in a letter element is shown in
                   ' frmPrintXML.
                   L.cmdtestLetter.PerformClick()
                   Assert.True(Forms.frmPrintXML.Visible)
                   Assert.Equal("1", Forms.frmPrintXML.LblJobCardNo.Text)
                   Assert.Equal("Job 1 at Main Street", Forms.frmPrintXML.ReplaceFieldParts("Job [JobNo] at [Street]"))
                   ' Once the text is plain HTML-like text and no longer in a letter element, the
                   ' same button shows frmHTMLview.
                   L.TextBox1.Text = "Dear client at [Street],<br>"
                   L.cmdtestLetter.PerformClick()
                   Assert.True(Forms.frmHTMLview.Visible)
                   Assert.Equal("Dear client at Main Street,<br>", ReplaceJobFields(L.TextBox1.Text, 1))
                   L.Close()
                   ' Closes the child windows this test opened in frmMDI, so later tests start
                   ' without them.
                   Forms.frmMDI.CloseAllToolStripMenuItem.PerformClick()
               End Sub)
        ' TextBox2 is stored in the Emailtemplate column.
        Assert.Equal("Mail for [JobNo]", Query("Select Emailtemplate from JobTypes where JobTypeID = 1;").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub PersonnelResponsibilitiesAreSavedAndReloaded()
        TwoJobTypes()
        Exec("INSERT INTO Persons (UserName, Name) VALUES ('ann', 'Ann');")
        Exec("INSERT INTO Persons (UserName, Name) VALUES ('bob', 'Bob');")
        Exec("INSERT INTO Zones (ZoneID, Zone) VALUES (3, 'North');")
        Ui.Run(Sub()
                   Dim P As New frmJobPersons
                   P.Show()
                   ' With no person selected, adding is refused with a message.
                   P.PersonList.SelectedIndex = -1
                   P.cmdAddPerson.PerformClick()
                   Assert.Contains("Please select a person", Ui.Messages)
                   ' Grid1's second row is job type 2 and the first area is zone 3, as the saved
                   ' rows show.
                   Pick(P.Grid1, 1)
                   P.AreaList.SelectedIndex = 0
                   P.PersonList.SelectedIndex = 1
                   ' Bob is added first and Ann second. The grid, sorted by rank, shows Ann in its
                   ' second row.
                   P.cmdAddPerson.PerformClick()
                   P.PersonList.SelectedIndex = 0
                   P.cmdAddPerson.PerformClick()
                   P.cmdSave.PerformClick()
                   Assert.Contains("2 rows updated.", Ui.Messages)
                   Assert.Equal(2, P.Grid2.RowCount)
                   Assert.Equal("ann", P.Grid2.Rows(1).Cells(0).Value)
                   ' Ranks that reorder the list: one left by a click on the other row, one not left before Save.
                   Ui.Type(P.Grid2, 0, 3, "3", Open:=True)
                   P.Grid2.CurrentCell = P.Grid2.Rows(1).Cells(3)
                   ' The first column is still displayed after the reorder.
                   Assert.NotEqual(0, P.Grid2.GetColumnDisplayRectangle(0, False).Width)
                   Ui.Type(P.Grid2, 0, 3, "1")
                   P.cmdSave.PerformClick()
                   P.Close()
               End Sub)
        Dim Rows As DataTable = Query("Select UserName, JobTypeID, ZoneID, RankNo from PersonJobTypes order by RankNo;")
        Assert.Equal({"ann", 2, 3, 1}, Rows.Rows(0).ItemArray)
        Assert.Equal({"bob", 2, 3, 3}, Rows.Rows(1).ItemArray)
    End Sub

    <Fact>
    Public Sub PersonAddedRightAfterOpeningIsRankedAfterThoseOfItsJobType()
        TwoJobTypes()
        Exec("INSERT INTO Persons (UserName, Name) VALUES ('ann', 'Ann');")
        Exec("INSERT INTO Zones (ZoneID, Zone) VALUES (3, 'North');")
        ' Bob holds rank 1 for type 1 in zone 3. Bob is not in Persons, so Ann is the only person
        ' the list can offer.
        Exec("INSERT INTO PersonJobTypes (UserName, JobTypeID, ZoneID, RankNo) VALUES ('bob', 1, 3, 1);")
        Ui.Run(Sub()
                   Dim P As New frmJobPersons
                   P.Show()
                   ' With the default selections (first job type, first area, the only person),
                   ' Ann is added with rank 2, next after Bob's rank 1.
                   P.cmdAddPerson.PerformClick()
                   P.cmdSave.PerformClick()
                   P.Close()
               End Sub)
        Assert.Equal({"ann", 1, 3, 2}, Query("Select UserName, JobTypeID, ZoneID, RankNo from PersonJobTypes where UserName = 'ann';").Rows(0).ItemArray)
    End Sub

    ''' <summary>
    ''' Answers the next dialog with Fill, posted to its own message loop so that the messages it
    ''' shows meanwhile get OK (the dialog itself is left alone); a dialog still open is cancelled.
    ''' </summary>
    Private Shared Sub AnswerDialog(ByVal Fill As Action(Of Form))
        ' Fill is posted to the dialog, so it runs inside the dialog's own message loop once
        ' ShowDialog has it up.
        Ui.Replies.Enqueue(Sub(Dialog) Dialog.BeginInvoke(New MethodInvoker(
                           Sub()
                               ' Up to twenty message boxes raised during Fill get OK. The dialog
                               ' itself is skipped, so a dialog that Fill left open is not
                               ' answered by a queued reply.
                               For i As Integer = 1 To 20
                                   Ui.Replies.Enqueue(Sub(f)
                                                          If f IsNot Dialog Then Ui.Click(f, "OK")
                                                      End Sub)
                               Next
                               Try
                                   Fill(Dialog)
                               Finally
                                   ' Replies left unused are cleared, so they cannot answer
                                   ' windows opened later. A dialog still open, for example one
                                   ' whose OK was refused, is cancelled so ShowDialog returns.
                                   Ui.Replies.Clear()
                                   If Dialog.Visible Then Ui.Click(Dialog, "Cancel")
                               End Try
                           End Sub)))
    End Sub

    ''' <summary>Answers DialogNewBrule: from and to job type rows, the first header, method and value.</summary>
    Private Shared Sub NewBrule(ByVal FromRow As Integer, ByVal ToRow As Integer, ByVal Value As String)
        AnswerDialog(Sub(f)
                         Dim D As DialogNewBrule = CType(f, DialogNewBrule)
                         Pick(D.Grid1, FromRow)
                         Pick(D.Grid2, ToRow)
                         Pick(D.Grid3, 0)
                         D.MethodBox.SelectedItem = "Equals"
                         D.TextBox1.Text = Value
                         ' Equals is the method, and the first header of the target type is
                         ' picked.
                         D.OK_Button.PerformClick()
                     End Sub)
    End Sub

    <Fact>
    Public Sub BusinessRulesAreAddedEditedAndDeleted()
        TwoJobTypes()
        Ui.Run(Sub()
                   Dim B As New frmBrules
                   B.Show()
                   ' One rule goes from the first job type to the second, and one goes back the
                   ' other way.
                   NewBrule(0, 1, "Broken")
                   B.cmdNew.PerformClick()
                   NewBrule(1, 0, "Leaks")
                   B.cmdNew.PerformClick()
                   Assert.Equal(2, B.Grid1.RowCount)
                   ' The first row's fourth column shows the rule's target type by name.
                   Assert.Equal("Meter Repair", B.Grid1.Rows(0).Cells(3).Value)
                   ' The value column of the first rule is changed to Cracked.
                   Ui.Type(B.Grid1, 0, 6, "Cracked")
                   B.Grid1.ClearSelection()
                   B.Grid1.Rows(1).Selected = True
                   ' Removing the second row, the rule from type 2, raises an "OK to delete"
                   ' question. The Ui timer answers it with Yes or OK.
                   B.cmdRemove.PerformClick()
                   Assert.Equal(1, B.Grid1.RowCount)
                   ' A rule inserted straight into the table appears only after Refresh reloads
                   ' the grid.
                   Exec("INSERT INTO Brules (FromJobTypeID, RuleNo, ToJobTypeID, HeaderID, Method, InfoValue, DelayDays) VALUES (2, 4, 1, 1, 'Always', '', 3);")
                   B.cmdRefresh.PerformClick()
                   Assert.Equal(2, B.Grid1.RowCount)
                   ' The diagram draws the rules; a box dropped on it stays where it was dropped, and
                   ' Save Layout keeps that place for the next opening.
                   Dim G As New frmBrulesDiag
                   G.Show()
                   Using Pic As New Bitmap(400, 400), Gr As Graphics = Graphics.FromImage(Pic)
                       ' Paint is raised on a bitmap's Graphics, so the diagram is drawn without
                       ' needing the screen.
                       Raise(G.Panel1, "Paint", New PaintEventArgs(Gr, New Rectangle(0, 0, 400, 400)))
                   End Using
                   Assert.Equal("...", G.lblMsg.Text)
                   Dim Spot As Point = G.Panel1.PointToScreen(New Point(200, 300))
                   ' DragEventArgs carries screen coordinates. The box lands at (200, 300) in the
                   ' panel, which shows the drop point is turned back into panel coordinates.
                   Raise(G.Panel1, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "TaskBox|0"), 0, Spot.X, Spot.Y, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal(New Point(200, 300), G.Panel1.Controls(0).Location)
                   G.ToolSave.PerformClick()
                   G.Close()
                   ' A new instance reads the layout back, so the box's place came from Save
                   ' Layout and not from memory.
                   G = New frmBrulesDiag
                   G.Show()
                   Assert.Equal(New Point(200, 300), G.Panel1.Controls(0).Location)
                   G.Close()
                   ' Apart from confirmations and deletion questions, the diagram and the grid
                   ' showed no messages.
                   Assert.Empty(Messages.Where(Function(m) Not m.StartsWith("1 OK") AndAlso Not m.StartsWith("OK to delete")))
                   B.Close()
               End Sub)
        ' The edit was saved on rule 1 of type 1. Rule 1 of type 2 was deleted.
        Assert.Equal("Cracked", Query("Select InfoValue from Brules where FromJobTypeID = 1 and RuleNo = 1;").Rows(0)(0))
        Assert.Equal(0, Query("Select * from Brules where FromJobTypeID = 2 and RuleNo = 1;").Rows.Count)
    End Sub

    <Fact>
    Public Sub BruleNumbersCountPerFromJobType()
        TwoJobTypes()
        ' Type 1 has rules 1, 2 and 5. Its next rule gets 6, one past the highest, not 3 or 4.
        For Each No As Integer In {1, 2, 5}
            Exec("INSERT INTO Brules (FromJobTypeID, RuleNo, ToJobTypeID, HeaderID, Method, InfoValue, DelayDays) VALUES (1, " & No & ", 2, 1, 'Always', '', 0);")
        Next
        Ui.Run(Sub()
                   Dim D As New DialogNewBrule
                   D.Show()
                   Pick(D.Grid1, 0)
                   Pick(D.Grid2, 1)
                   Pick(D.Grid3, 0)
                   D.MethodBox.SelectedItem = "Contains"
                   ' Contains with an empty value is refused with a message, and the dialog stays
                   ' open for the retry.
                   D.TextBox1.Text = ""
                   D.OK_Button.PerformClick()
                   Assert.Contains("Inter the Info Value criteria", Ui.Messages)
                   D.TextBox1.Text = "seal"
                   D.OK_Button.PerformClick()
                   D = New DialogNewBrule
                   D.Show()
                   Pick(D.Grid1, 1)
                   Pick(D.Grid2, 0)
                   Pick(D.Grid3, 0)
                   D.MethodBox.SelectedItem = "Always"
                   ' Type 2 has no rules, so its first rule is numbered 1. Always needs no value.
                   D.OK_Button.PerformClick()
                   ' A rule that the server refuses leaves the dialog open, with the server's message.
                   Exec("CREATE TRIGGER Refuse BEFORE INSERT ON Brules BEGIN SELECT RAISE(ABORT, 'refused'); END;")
                   D = New DialogNewBrule
                   D.Show()
                   Pick(D.Grid1, 0)
                   Pick(D.Grid2, 1)
                   Pick(D.Grid3, 0)
                   D.MethodBox.SelectedItem = "Always"
                   D.OK_Button.PerformClick()
                   Assert.True(D.Visible)
                   ' The server's message is shown and the dialog stays open, so nothing is lost.
                   Assert.Contains("refused", Messages.Last)
                   D.Close()
               End Sub)
        Assert.Equal("seal", Query("Select InfoValue from Brules where FromJobTypeID = 1 and RuleNo = 6;").Rows(0)(0))
        Assert.Equal("Always", Query("Select Method from Brules where FromJobTypeID = 2 and RuleNo = 1;").Rows(0)(0))
    End Sub

    ''' <summary>Answers DialogNewExport: job type row, on completion or on delete, and value.</summary>
    Private Shared Sub NewExport(ByVal Row As Integer, ByVal OnCompletion As Boolean, ByVal Value As String)
        ' RadioButton1 means on completion and RadioButton2 means on delete. The parameter list is
        ' JobNo.
        AnswerDialog(Sub(f)
                         Dim D As DialogNewExport = CType(f, DialogNewExport)
                         Pick(D.Grid1, Row)
                         Pick(D.Grid3, 0)
                         D.RadioButton1.Checked = OnCompletion
                         D.RadioButton2.Checked = Not OnCompletion
                         D.TextBox1.Text = Value
                         D.TextBox2.Text = "JobNo"
                         D.OK_Button.PerformClick()
                     End Sub)
    End Sub

    <Fact>
    Public Sub ExportRulesAreAddedEditedAndDeleted()
        TwoJobTypes()
        ' Export rules need a function to call, so Notify is stored first.
        Exec("INSERT INTO FunctionNames (FunctionName, SQLstring, DataDestNo) VALUES ('Notify', 'Select 1', 1);")
        Ui.Run(Sub()
                   Dim E As New frmExportRules
                   E.Show()
                   NewExport(0, True, "Broken")
                   E.cmdNew.PerformClick()
                   NewExport(0, False, "Gone")
                   E.cmdNew.PerformClick()
                   Assert.Equal(2, E.Grid1.RowCount)
                   ' The header column shows the name of type 1's header 1.
                   Assert.Equal("Seal", E.Grid1.Rows(1).Cells(5).Value)
                   ' The remaining rule is number 1, the on-completion rule. That puts the
                   ' on-delete rule, number -1, in the grid's first row, which is the one removed.
                   Ui.Type(E.Grid1, 1, 7, "Cracked")
                   E.Grid1.ClearSelection()
                   E.Grid1.Rows(0).Selected = True
                   E.cmdRemove.PerformClick()
                   Assert.Equal(1, E.Grid1.RowCount)
                   E.Close()
               End Sub)
        Dim Rows As DataTable = Query("Select ExportRuleNo, FunctionName, ParameterList, InfoValue from ExportRules;")
        Assert.Equal(1, Rows.Rows.Count)
        Assert.Equal({1, "Notify", "JobNo", "Cracked"}, Rows.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub ExportRuleNumbersArePositiveOnCompletionAndNegativeOnDelete()
        TwoJobTypes()
        Exec("INSERT INTO FunctionNames (FunctionName, SQLstring, DataDestNo) VALUES ('Notify', 'Select 1', 1);")
        ' Type 1 already has rule 2 on completion and rule -3 on delete.
        Exec("INSERT INTO ExportRules (JobTypeID, ExportRuleNo, FunctionName, HeaderID, Method) VALUES (1, 2, 'Notify', 1, 'Always');")
        Exec("INSERT INTO ExportRules (JobTypeID, ExportRuleNo, FunctionName, HeaderID, Method) VALUES (1, -3, 'Notify', 1, 'Always');")
        Ui.Run(Sub()
                   Dim E As New frmExportRules
                   E.Show()
                   ' Type 1 gets a as 3, one past 2, and b as -4, one below -3.
                   NewExport(0, True, "a")
                   E.cmdNew.PerformClick()
                   NewExport(0, False, "b")
                   E.cmdNew.PerformClick()
                   ' Type 2 has no rules, so c on delete becomes -1.
                   NewExport(1, False, "c")
                   E.cmdNew.PerformClick()
                   NewExport(1, True, "d")
                   E.cmdNew.PerformClick()
                   E.Close()
               End Sub)
        ' The seeded rules have no InfoValue, so this filter leaves them out and only a to d are
        ' returned.
        Dim Rows As DataTable = Query("Select InfoValue, JobTypeID, ExportRuleNo from ExportRules where InfoValue <> '' order by InfoValue;")
        Assert.Equal({"a", 1, 3}, Rows.Rows(0).ItemArray)
        Assert.Equal({"b", 1, -4}, Rows.Rows(1).ItemArray)
        Assert.Equal({"c", 2, -1}, Rows.Rows(2).ItemArray)
        ' After only rule -1 the on-completion numbers still start at 1.
        Assert.Equal({"d", 2, 1}, Rows.Rows(3).ItemArray)
    End Sub
End Class
