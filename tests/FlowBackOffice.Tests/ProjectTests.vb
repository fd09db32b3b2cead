Imports System.Reflection

''' <summary>Activity definitions, project design and the Gantt chart (jobs 25 and 26).</summary>
Public Class ProjectTests
    Public Sub New()
        NewWorkGroup()
    End Sub

    <Fact>
    Public Sub ActivityDefinitionsPrerequisitesAndImportDefinition()
        Exec("INSERT INTO ImportDefs (ImportDefNo, ImportName) VALUES (2, 'Meters');")
        Ui.Run(Sub()
                   ShowMainWindow()
                   Dim F = Forms.frmActivityDef
                   F.Show()
                   Ui.Pause()
                   Dim G As DataGridView = F.GridActivities
                   ' Activities are typed into the new row; one with a code and no name is not saved yet.
                   For Each A As String() In {({"B", "Build"}), ({"A", "Design"}), ({"C", ""})}
                       G.CurrentCell = G.Rows(G.NewRowIndex).Cells(0)
                       Dim Row As Integer = G.CurrentCell.RowIndex
                       Ui.Type(G, Row, 0, A(0))
                       If A(1) <> "" Then Ui.Type(G, Row, 1, A(1))
                   Next
                   Assert.Equal(2, Query("SELECT * FROM ActivityNames;").Rows.Count)
                   Ui.Type(G, G.CurrentCell.RowIndex, 1, "Check")
                   Assert.Equal(1, CInt(Query("SELECT ImportDefNo FROM ActivityNames WHERE ActivityCode = 'C';").Rows(0)(0)))
                   ' Renamed, Build moves to the end of the sorted list.
                   Ui.Type(G, 0, 1, "Walls")
                   Ui.Type(G, 1, 1, "Design plan")
                   Assert.Equal("Walls", Query("SELECT ActivityName FROM ActivityNames WHERE ActivityCode = 'B';").Rows(0)(0))
                   Assert.Equal("Check", Query("SELECT ActivityName FROM ActivityNames WHERE ActivityCode = 'C';").Rows(0)(0))
                   Assert.Equal("Design plan", Query("SELECT ActivityName FROM ActivityNames WHERE ActivityCode = 'A';").Rows(0)(0))
                   ' The new row entered and left untouched adds nothing.
                   G.CurrentCell = G.Rows(G.NewRowIndex).Cells(0)
                   G.CurrentCell = G.Rows(2).Cells(0)
                   Ui.Pause()
                   Assert.Equal(3, G.RowCount - 1)
                   Assert.Equal("B", F.TextBox1.Text)
                   ' Design plan, dragged by its name cell, becomes a prerequisite of Walls, which
                   ' stays shown; the next click shows the activity clicked.
                   F.BringToFront()
                   MouseDrag(G.Rows(1).Cells(1), F.GridPreReqs)
                   Assert.Equal("B", F.TextBox1.Text)
                   G.CurrentCell = ActivityRow(G, "C").Cells(1)
                   Ui.Pause()
                   Assert.Equal("C", F.TextBox1.Text)
                   G.CurrentCell = ActivityRow(G, "B").Cells(1)
                   Ui.Pause()
                   ' The same prerequisite dropped again is not added twice.
                   Drop(F.Header4, "Activity|A|Design plan")
                   Drop(F.TextBox4, "ImportDef|2")
                   Ui.Pause()
                   Assert.Equal(1, Query("SELECT * FROM ActivityPrerequisites WHERE ActivityCode = 'B' AND MilestoneCode = 'A';").Rows.Count)
                   Assert.Equal(2, CInt(Query("SELECT ImportDefNo FROM ActivityNames WHERE ActivityCode = 'B';").Rows(0)(0)))
                   Assert.Equal("Meters", F.TextBox6.Text)
                   Assert.Equal(1, F.GridPreReqs.RowCount - If(F.GridPreReqs.AllowUserToAddRows, 1, 0))
                   ' The Delete key takes the prerequisite away again, and an activity too.
                   PressDelete(F.GridPreReqs.Rows(0))
                   Assert.Equal(0, Query("SELECT * FROM ActivityPrerequisites WHERE ActivityCode = 'B';").Rows.Count)
                   ' A prerequisite saved meanwhile by another user is refused, and the screen says so.
                   Exec("INSERT INTO ActivityPrerequisites (ActivityCode, MilestoneCode) VALUES ('B', 'A');")
                   Drop(F.Header4, "Activity|A|Design plan")
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("UNIQUE constraint failed"))
                   PressDelete(ActivityRow(G, "C"))
                   Assert.Equal("A,B", String.Join(",", Query("SELECT ActivityCode FROM ActivityNames ORDER BY ActivityCode;").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
                   ' The last row's delete leaves the row above it current and shown, also when the
                   ' last row was just added.
                   PressDelete(ActivityRow(G, "B"))
                   Assert.Equal("A", F.TextBox1.Text)
                   G.CurrentCell = G.Rows(G.NewRowIndex).Cells(0)
                   Ui.Type(G, G.CurrentCell.RowIndex, 0, "E")
                   Ui.Type(G, G.CurrentCell.RowIndex, 1, "Extra")
                   G.CurrentCell = G.Rows(0).Cells(1)
                   PressDelete(ActivityRow(G, "E"))
                   Assert.Equal("A", F.TextBox1.Text)
                   G.CurrentCell = G.Rows(0).Cells(1)
                   Assert.Equal("A", String.Join(",", Query("SELECT ActivityCode FROM ActivityNames;").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
                   ' Two activities picked by a row-header click and a Shift+click go with the Delete key.
                   For Each Code As String In {"F", "G"}
                       G.CurrentCell = G.Rows(G.NewRowIndex).Cells(0)
                       Ui.Type(G, G.CurrentCell.RowIndex, 0, Code)
                       Ui.Type(G, G.CurrentCell.RowIndex, 1, "Step " & Code)
                   Next
                   ClickAndPress(ActivityRow(G, "F"), "")
                   ClickAndPress(ActivityRow(G, "G"), "Delete", "shift")
                   Assert.Equal("A", String.Join(",", Query("SELECT ActivityCode FROM ActivityNames;").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
                   F.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub PrerequisitesPickedWithCtrlGoWithTheDeleteKey()
        For Each Code As String In {"A1", "A3", "A5", "A6", "A7"}
            Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('" & Code & "', 'Act " & Code & "', 1);")
            If Code <> "A5" Then Exec("INSERT INTO ActivityPrerequisites (ActivityCode, MilestoneCode) VALUES ('A5', '" & Code & "');")
        Next
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.ToolActivtyDefs.PerformClick()
                   Dim F = Forms.frmActivityDef
                   F.GridActivities.CurrentCell = ActivityRow(F.GridActivities, "A5").Cells(1)
                   Ui.Pause()
                   Dim Prerequisite = Function(Code As String) F.GridPreReqs.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = Code)
                   ' Three of A5's prerequisites, picked by a row-header click and two Ctrl+clicks, go with the Delete key.
                   ClickAndPress(Prerequisite("A6"), "")
                   ClickAndPress(Prerequisite("A3"), "", "ctrl")
                   ClickAndPress(Prerequisite("A7"), "Delete", "ctrl")
                   F.Close()
               End Sub)
        Assert.Equal("A1", String.Join(",", Query("SELECT MilestoneCode FROM ActivityPrerequisites;").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub

    Private Shared Function ActivityRow(ByVal G As DataGridView, ByVal Code As String) As DataGridViewRow
        Return G.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = Code)
    End Function
    ''' <summary>Answers an InputBox with Text.</summary>
    Private Shared Function Answer(ByVal Text As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of TextBox).First().Text = Text
                   Ui.Click(f, "OK")
               End Sub
    End Function

    Private Shared Sub Activities()
        Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('A', 'Design', 1);")
        Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('B', 'Build', 1);")
        Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('C', 'Check', 1);")
        Exec("INSERT INTO ActivityNames (ActivityCode, ActivityName, ImportDefNo) VALUES ('D', 'Order', 1);")
        Exec("INSERT INTO ActivityPrerequisites (ActivityCode, MilestoneCode) VALUES ('B', 'A');")
        Exec("INSERT INTO ActivityPrerequisites (ActivityCode, MilestoneCode) VALUES ('C', 'B');")
    End Sub

    <Fact>
    Public Sub ProjectDesignWithStartDateActivitiesAndGantt()
        Activities()
        Exec("INSERT INTO ActivityPrerequisites (ActivityCode, MilestoneCode) VALUES ('C', 'D');")
        Ui.Run(Sub()
                   ShowMainWindow()
                   Forms.frmMDI.ToolProjectDesign.PerformClick()
                   Dim P = Forms.FrmProjectDesign
                   For Each Name As String In {"Road", "Bridge"}
                       Ui.Replies.Enqueue(Answer(Name))
                       P.cmdNewProject.PerformClick()
                   Next
                   Ui.Pause()
                   Assert.Equal(2, Query("SELECT * FROM Projects WHERE IsComplete = 0;").Rows.Count)
                   Assert.Equal("Bridge", P.TextBox2.Text)
                   Assert.Equal(Today, CDate(P.TextBox3.Text))
                   P.TextBoxDescript.Text = "Over the river"
                   Ui.Replies.Enqueue(Sub(f)
                                          CType(f.Controls("MonthCalendar1"), MonthCalendar).SetDate(#1/7/2030#)
                                          Ui.Click(f, "OK")
                                      End Sub)
                   Raise(P.TextBox5, "Click", EventArgs.Empty)
                   Assert.Equal(#1/7/2030#, CDate(P.TextBox5.Text))
                   P.cmdSaveProject.PerformClick()
                   Assert.Contains("1 row updated", Ui.Messages)
                   Dim Saved As DataRow = Query("SELECT * FROM Projects WHERE ProjectName = 'Bridge';").Rows(0)
                   Assert.Equal(#1/7/2030#, CDate(Saved("PlannedStartDate")))
                   Assert.Equal("Over the river", Saved("ProjectDescription"))
                   ' The first press opens the activity definitions and asks for a selection.
                   P.cmdAddActivity.PerformClick()
                   Ui.Pause()
                   Dim G As DataGridView = Forms.frmActivityDef.GridActivities
                   For Each A As String() In {({"A", "3"}), ({"B", "5"}), ({"C", "2"}), ({"D", "abc"}), ({"D", "2"})}
                       G.CurrentCell = G.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = A(0)).Cells(0)
                       Ui.Replies.Enqueue(Answer(A(1)))
                       P.cmdAddActivity.PerformClick()
                   Next
                   Assert.Contains("Invalid number", Ui.Messages)
                   Assert.Equal(4, Query("SELECT * FROM ProjectActivities WHERE ProjectNumber = " & P.TextBox1.Text & ";").Rows.Count)
                   Assert.Equal(4, P.GridActivities.RowCount - If(P.GridActivities.AllowUserToAddRows, 1, 0))
                   ' C, which needs B and D, is listed after B.
                   Dim Listed = P.GridActivities.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToList()
                   Assert.True(Listed.IndexOf("B") < Listed.IndexOf("C"), String.Join(",", Listed))
                   ' Right after the work days were answered, a click on an activity and Delete take it away.
                   ClickAndPress(P.GridActivities.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "D"), "Delete")
                   Assert.Equal(3, Query("SELECT * FROM ProjectActivities;").Rows.Count)
                   ' A from 3 to 4 work days: on from Monday 7 January 2030, A ends Friday, B on
                   ' Thursday 17th, C on Tuesday 22nd.
                   Dim Row As Integer = P.GridActivities.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "A").Index
                   Ui.Type(P.GridActivities, Row, 4, "4")
                   Assert.Equal(4, CInt(Query("SELECT Workdays FROM ProjectActivities WHERE ActivityCode = 'A';").Rows(0)(0)))
                   P.cmdGantt.PerformClick()
                   Ui.Pause(1000)
                   Assert.Equal("Bridge", Forms.frmGantt.lblProjectName.Text)
                   Assert.Equal(#1/22/2030#.ToShortDateString, Forms.frmGantt.lblEnd.Text)
                   P.cmdSaveProject.PerformClick()
                   ' Opened again, the screen lists the saved projects with their names.
                   P.Close()
                   Forms.frmMDI.ToolProjectDesign.PerformClick()
                   Ui.Pause()
                   Assert.Equal("Road", CStr(Forms.FrmProjectDesign.GridProjects.Rows(0).Cells(1).Value))
                   Forms.FrmProjectDesign.Close()
                   Forms.frmActivityDef.Close()
                   Forms.frmGantt.Close()
               End Sub)
        Assert.Equal("A,B,C", String.Join(",", Query("SELECT ActivityCode FROM ProjectActivities ORDER BY ActivityCode;").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
    End Sub
    ''' <summary>
    ''' frmGantt's schedule: a weekend start moves to Monday, an activity starts where its latest
    ''' prerequisite ends, work days skip weekends, and the critical path runs back from the last end.
    ''' </summary>
    <Fact>
    Public Sub GanttSchedulesWeekdaysAfterPrerequisites()
        Activities()
        Exec("INSERT INTO ActivityPrerequisites (ActivityCode, MilestoneCode) VALUES ('C', 'D');")
        Exec("INSERT INTO Projects (ProjectName, PlannedStartDate, IsComplete) VALUES ('Weekend', '2030-01-05 00:00:00', 0);")
        Exec("INSERT INTO Projects (ProjectName, IsComplete) VALUES ('Empty', 0);")
        For Each A As String() In {({"A", "3"}), ({"B", "5"}), ({"C", "2"}), ({"D", "2"})}
            Exec("INSERT INTO ProjectActivities (ProjectNumber, ActivityCode, Status, Workdays) VALUES (1, '" & A(0) & "', 0, " & A(1) & ");")
        Next
        Ui.Run(Sub()
                   Dim F = Forms.frmGantt
                   F.Show()
                   ' An unknown project and one without activities each say so once, though the
                   ' chart repaints when the message box closes.
                   For Each Number As String In {"99", "2"}
                       F.TextBox1.Text = Number
                       F.cmdLoad.PerformClick()
                       Ui.Pause(1000)
                   Next
                   Assert.Equal({"Project not found", "Project has no activities"}, Ui.Messages.ToArray())
                   F.TextBox1.Text = "1"
                   F.cmdLoad.PerformClick()
                   Ui.Pause(1000)
                   ' Saturday 5 January: A from Monday (2) to Thursday (5), B to Thursday 17th (12),
                   ' C to Monday 21st (16); D (2 to 4) is off the critical path.
                   Assert.Equal(#1/21/2030#.ToShortDateString, F.lblEnd.Text)
                   Dim V As DataView = GetType(frmGantt).GetField("DVactivities", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
                   Dim Plan = V.Cast(Of DataRowView).ToDictionary(Function(r) CStr(r("ActivityCode")), Function(r) r("StartPos") & "-" & r("EndPos") & " " & CBool(r("IsCritical")))
                   Assert.Equal("2-5 True", Plan("A"))
                   Assert.Equal("5-12 True", Plan("B"))
                   Assert.Equal("12-16 True", Plan("C"))
                   Assert.Equal("2-4 False", Plan("D"))
                   ' C, which needs B and D, is drawn below B.
                   Assert.True(V.Cast(Of DataRowView).First(Function(r) CStr(r("ActivityCode")) = "B")("ProjectIndex") < V.Cast(Of DataRowView).First(Function(r) CStr(r("ActivityCode")) = "C")("ProjectIndex"))
                   F.Close()
               End Sub)
    End Sub
End Class
